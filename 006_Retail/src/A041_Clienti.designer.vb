Partial Class A041_Clienti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._tabClienti = New System.Windows.Forms.TabControl()
        Me._tbpAnagrafica = New System.Windows.Forms.TabPage()
        Me._gbOrdine = New System.Windows.Forms.GroupBox()
        Me._chkNonInAutomatico = New System.Windows.Forms.CheckBox()
        Me._chkInRiordino = New System.Windows.Forms.CheckBox()
        Me._gbPagamenti = New System.Windows.Forms.GroupBox()
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox()
        Me._lblTipologie = New System.Windows.Forms.Label()
        Me._gbDatiBanca = New System.Windows.Forms.GroupBox()
        Me._txtIBan = New System.Windows.Forms.TextBox()
        Me._lblIBan = New System.Windows.Forms.Label()
        Me._txtBanca = New System.Windows.Forms.TextBox()
        Me._lblBanca = New System.Windows.Forms.Label()
        Me._bnAgenzia = New System.Windows.Forms.Button()
        Me._bnBanca = New System.Windows.Forms.Button()
        Me._txtAbi = New System.Windows.Forms.TextBox()
        Me._lblAbi = New System.Windows.Forms.Label()
        Me._txtFrazione = New System.Windows.Forms.TextBox()
        Me._lblFrazione = New System.Windows.Forms.Label()
        Me._txtCin = New System.Windows.Forms.TextBox()
        Me._txtConto = New System.Windows.Forms.TextBox()
        Me._txtCab = New System.Windows.Forms.TextBox()
        Me._lblCab = New System.Windows.Forms.Label()
        Me._txtBBan = New System.Windows.Forms.TextBox()
        Me._txtAgenzia = New System.Windows.Forms.TextBox()
        Me._lblAgenzia = New System.Windows.Forms.Label()
        Me._lblBBan = New System.Windows.Forms.Label()
        Me._lblConto = New System.Windows.Forms.Label()
        Me._lblCin = New System.Windows.Forms.Label()
        Me._gbSconti = New System.Windows.Forms.GroupBox()
        Me._txtAliqMaggiorazione = New System.Windows.Forms.TextBox()
        Me._txtAliqSconto = New System.Windows.Forms.TextBox()
        Me._lblAliqMaggiorazione = New System.Windows.Forms.Label()
        Me._lblAliqSconto = New System.Windows.Forms.Label()
        Me._txtMaggiorazione = New System.Windows.Forms.TextBox()
        Me._txtSconto = New System.Windows.Forms.TextBox()
        Me._lblMaggiorazione = New System.Windows.Forms.Label()
        Me._lblSconto = New System.Windows.Forms.Label()
        Me._gbDatiFisc = New System.Windows.Forms.GroupBox()
        Me._txtCodFiscale = New System.Windows.Forms.TextBox()
        Me._lblCodFiscale = New System.Windows.Forms.Label()
        Me._txtIva = New System.Windows.Forms.TextBox()
        Me._lblIva = New System.Windows.Forms.Label()
        Me._gbRecapiti = New System.Windows.Forms.GroupBox()
        Me._txtTelefono = New System.Windows.Forms.TextBox()
        Me._txtVia = New System.Windows.Forms.TextBox()
        Me._lblTelefono = New System.Windows.Forms.Label()
        Me._lblVia = New System.Windows.Forms.Label()
        Me._cmbComune = New System.Windows.Forms.ComboBox()
        Me._lblComune = New System.Windows.Forms.Label()
        Me._txtFax = New System.Windows.Forms.TextBox()
        Me._txtCellulare = New System.Windows.Forms.TextBox()
        Me._lblFax = New System.Windows.Forms.Label()
        Me._txtMail = New System.Windows.Forms.TextBox()
        Me._lblCellulare = New System.Windows.Forms.Label()
        Me._txtWeb = New System.Windows.Forms.TextBox()
        Me._lblMail = New System.Windows.Forms.Label()
        Me._lblWeb = New System.Windows.Forms.Label()
        Me._gbGeneral = New System.Windows.Forms.GroupBox()
        Me._dtpDataDiNascita = New System.Windows.Forms.DateTimePicker()
        Me._lblDataDiNascita = New System.Windows.Forms.Label()
        Me._txtCognome = New System.Windows.Forms.TextBox()
        Me._txtCodCliente = New System.Windows.Forms.TextBox()
        Me._txtNome = New System.Windows.Forms.TextBox()
        Me._txtNomeBreve = New System.Windows.Forms.TextBox()
        Me._cmbTipologiaCliente = New System.Windows.Forms.ComboBox()
        Me._lblTipologiaCliente = New System.Windows.Forms.Label()
        Me._lblNomeBreve = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._lblCognome = New System.Windows.Forms.Label()
        Me._lblNome = New System.Windows.Forms.Label()
        Me._tbpAnnotazioni = New System.Windows.Forms.TabPage()
        Me._grbNote = New System.Windows.Forms.GroupBox()
        Me._cmbStampantiDiSistema = New System.Windows.Forms.ComboBox()
        Me._bnStampaCronologia = New System.Windows.Forms.Button()
        Me._lblCronologiaTrattamenti = New System.Windows.Forms.Label()
        Me._lswCronologiaTrattamenti = New System.Windows.Forms.ListView()
        Me._col00 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._col01 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._col02 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._col03 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._bnCancellaTutto = New System.Windows.Forms.Button()
        Me._bnOperatore = New System.Windows.Forms.Button()
        Me._bnAggiungiSeparatore = New System.Windows.Forms.Button()
        Me._bnAggiungiData = New System.Windows.Forms.Button()
        Me._txtNoteSensibili = New System.Windows.Forms.TextBox()
        Me._lblNoteSensibili = New System.Windows.Forms.Label()
        Me._tbpFidelity = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._cmb_categorie = New System.Windows.Forms.ComboBox()
        Me._dgv_categorieEscluse = New System.Windows.Forms.DataGridView()
        Me._lstFidelity = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._grbPeriodoValiditaFidelity = New System.Windows.Forms.GroupBox()
        Me._dtpDataInizioValiditaFidelity = New System.Windows.Forms.DateTimePicker()
        Me._lblInizioValidita = New System.Windows.Forms.Label()
        Me._dtpDataScadenzaFidelity = New System.Windows.Forms.DateTimePicker()
        Me._lblDataScadenzaFidelity = New System.Windows.Forms.Label()
        Me._chkValiditaPeriodicaFidelity = New System.Windows.Forms.CheckBox()
        Me._bnStampaFidelity = New System.Windows.Forms.Button()
        Me._grbPremi = New System.Windows.Forms.GroupBox()
        Me._chkBonusRipetitivoFidelity = New System.Windows.Forms.CheckBox()
        Me._txtBonusApplicatoFidelity = New System.Windows.Forms.TextBox()
        Me._lblBonusApplicato = New System.Windows.Forms.Label()
        Me._txtSogliaBonusFidelity = New System.Windows.Forms.TextBox()
        Me._lblSogliaBonus = New System.Windows.Forms.Label()
        Me._bnInserisciFidelity = New System.Windows.Forms.Button()
        Me._bnAnnullaFidelity = New System.Windows.Forms.Button()
        Me._grbCodici = New System.Windows.Forms.GroupBox()
        Me._txtImprontaBiometricaFidelity = New System.Windows.Forms.TextBox()
        Me._lblImprontaBiometrica = New System.Windows.Forms.Label()
        Me._txtBarcode2DFidelity = New System.Windows.Forms.TextBox()
        Me._lblarcode2DFidelity = New System.Windows.Forms.Label()
        Me._txtBarcodeFidelity = New System.Windows.Forms.TextBox()
        Me._lblBarcodeFidelity = New System.Windows.Forms.Label()
        Me._grbFidelity = New System.Windows.Forms.GroupBox()
        Me._pcbLogoCard = New System.Windows.Forms.PictureBox()
        Me._chkStampaTagliandoFidelity = New System.Windows.Forms.CheckBox()
        Me._txtResiduoRossaFidelity = New System.Windows.Forms.TextBox()
        Me._txtFidoFidelity = New System.Windows.Forms.TextBox()
        Me._bnImmagineFidelity = New System.Windows.Forms.Button()
        Me._txtImmagineFidelity = New System.Windows.Forms.TextBox()
        Me._lblImmagineFidelity = New System.Windows.Forms.Label()
        Me._cmbUnitaMisuraFidelity = New System.Windows.Forms.ComboBox()
        Me._txtPuntiFidelity = New System.Windows.Forms.TextBox()
        Me._lblUguale = New System.Windows.Forms.Label()
        Me._lblPuntiFidelity = New System.Windows.Forms.Label()
        Me._txtImportoCorrenteFidelity = New System.Windows.Forms.TextBox()
        Me._lblImportoCorrenteFidelity = New System.Windows.Forms.Label()
        Me._cmbTipologiaFidelity = New System.Windows.Forms.ComboBox()
        Me._lblTipologiaFidelity = New System.Windows.Forms.Label()
        Me._txtEuroFidelity = New System.Windows.Forms.TextBox()
        Me._lblEuroFidelity = New System.Windows.Forms.Label()
        Me._lblUnitaMisuraFidelity = New System.Windows.Forms.Label()
        Me._lblFidoMassimoFidelity = New System.Windows.Forms.Label()
        Me._lblResiduoRossaFidelity = New System.Windows.Forms.Label()
        Me._grbMovimenti = New System.Windows.Forms.GroupBox()
        Me._ctrlTastierinoFidelity = New ElriTor.TastierinoNumericoTextBox()
        Me._txtRicaricaFidelity = New System.Windows.Forms.TextBox()
        Me._bnScarica = New System.Windows.Forms.Button()
        Me._bnCarica = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me._btnAzzeraFidelity = New System.Windows.Forms.Button()
        Me._btnKeyboard = New System.Windows.Forms.Button()
        Me._tabClienti.SuspendLayout()
        Me._tbpAnagrafica.SuspendLayout()
        Me._gbOrdine.SuspendLayout()
        Me._gbPagamenti.SuspendLayout()
        Me._gbDatiBanca.SuspendLayout()
        Me._gbSconti.SuspendLayout()
        Me._gbDatiFisc.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        Me._tbpAnnotazioni.SuspendLayout()
        Me._grbNote.SuspendLayout()
        Me._tbpFidelity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._dgv_categorieEscluse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbPeriodoValiditaFidelity.SuspendLayout()
        Me._grbPremi.SuspendLayout()
        Me._grbCodici.SuspendLayout()
        Me._grbFidelity.SuspendLayout()
        CType(Me._pcbLogoCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbMovimenti.SuspendLayout()
        Me.SuspendLayout()
        '_tabClienti
        Me._tabClienti.Controls.Add(Me._tbpAnagrafica)
        Me._tabClienti.Controls.Add(Me._tbpAnnotazioni)
        Me._tabClienti.Controls.Add(Me._tbpFidelity)
        Me._tabClienti.Location = New System.Drawing.Point(12, 12)
        Me._tabClienti.Name = "_tabClienti"
        Me._tabClienti.Padding = New System.Drawing.Point(95, 3)
        Me._tabClienti.SelectedIndex = 0
        Me._tabClienti.Size = New System.Drawing.Size(743, 533)
        Me._tabClienti.TabIndex = 78
        '_tbpAnagrafica
        Me._tbpAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpAnagrafica.Controls.Add(Me._gbOrdine)
        Me._tbpAnagrafica.Controls.Add(Me._gbPagamenti)
        Me._tbpAnagrafica.Controls.Add(Me._gbDatiBanca)
        Me._tbpAnagrafica.Controls.Add(Me._gbSconti)
        Me._tbpAnagrafica.Controls.Add(Me._gbDatiFisc)
        Me._tbpAnagrafica.Controls.Add(Me._gbRecapiti)
        Me._tbpAnagrafica.Controls.Add(Me._gbGeneral)
        Me._tbpAnagrafica.Location = New System.Drawing.Point(4, 22)
        Me._tbpAnagrafica.Name = "_tbpAnagrafica"
        Me._tbpAnagrafica.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpAnagrafica.Size = New System.Drawing.Size(735, 507)
        Me._tbpAnagrafica.TabIndex = 0
        Me._tbpAnagrafica.Text = "Anagrafica"
        '_gbOrdine
        Me._gbOrdine.Controls.Add(Me._chkNonInAutomatico)
        Me._gbOrdine.Controls.Add(Me._chkInRiordino)
        Me._gbOrdine.ForeColor = System.Drawing.Color.White
        Me._gbOrdine.Location = New System.Drawing.Point(540, 396)
        Me._gbOrdine.Name = "_gbOrdine"
        Me._gbOrdine.Size = New System.Drawing.Size(188, 66)
        Me._gbOrdine.TabIndex = 74
        Me._gbOrdine.TabStop = False
        Me._gbOrdine.Text = "Ordine"
        '_chkNonInAutomatico
        Me._chkNonInAutomatico.AutoSize = True
        Me._chkNonInAutomatico.ForeColor = System.Drawing.Color.White
        Me._chkNonInAutomatico.Location = New System.Drawing.Point(6, 39)
        Me._chkNonInAutomatico.Name = "_chkNonInAutomatico"
        Me._chkNonInAutomatico.Size = New System.Drawing.Size(144, 17)
        Me._chkNonInAutomatico.TabIndex = 69
        Me._chkNonInAutomatico.Text = "Non in ordine automatico"
        Me._chkNonInAutomatico.UseVisualStyleBackColor = True
        '_chkInRiordino
        Me._chkInRiordino.AutoSize = True
        Me._chkInRiordino.ForeColor = System.Drawing.Color.White
        Me._chkInRiordino.Location = New System.Drawing.Point(6, 20)
        Me._chkInRiordino.Name = "_chkInRiordino"
        Me._chkInRiordino.Size = New System.Drawing.Size(123, 17)
        Me._chkInRiordino.TabIndex = 68
        Me._chkInRiordino.Text = "Cliente non generico"
        Me._chkInRiordino.UseVisualStyleBackColor = True
        '_gbPagamenti
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._lblTipologie)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(540, 116)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(188, 66)
        Me._gbPagamenti.TabIndex = 71
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Descrizione Pagamenti"
        '_cmbPagamenti
        Me._cmbPagamenti.BackColor = System.Drawing.Color.White
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(12, 34)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(166, 21)
        Me._cmbPagamenti.TabIndex = 36
        '_lblTipologie
        Me._lblTipologie.ForeColor = System.Drawing.Color.White
        Me._lblTipologie.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologie.Name = "_lblTipologie"
        Me._lblTipologie.Size = New System.Drawing.Size(100, 20)
        Me._lblTipologie.TabIndex = 35
        Me._lblTipologie.Text = "Tipologie"
        '_gbDatiBanca
        Me._gbDatiBanca.Controls.Add(Me._txtIBan)
        Me._gbDatiBanca.Controls.Add(Me._lblIBan)
        Me._gbDatiBanca.Controls.Add(Me._txtBanca)
        Me._gbDatiBanca.Controls.Add(Me._lblBanca)
        Me._gbDatiBanca.Controls.Add(Me._bnAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._bnBanca)
        Me._gbDatiBanca.Controls.Add(Me._txtAbi)
        Me._gbDatiBanca.Controls.Add(Me._lblAbi)
        Me._gbDatiBanca.Controls.Add(Me._txtFrazione)
        Me._gbDatiBanca.Controls.Add(Me._lblFrazione)
        Me._gbDatiBanca.Controls.Add(Me._txtCin)
        Me._gbDatiBanca.Controls.Add(Me._txtConto)
        Me._gbDatiBanca.Controls.Add(Me._txtCab)
        Me._gbDatiBanca.Controls.Add(Me._lblCab)
        Me._gbDatiBanca.Controls.Add(Me._txtBBan)
        Me._gbDatiBanca.Controls.Add(Me._txtAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._lblAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._lblBBan)
        Me._gbDatiBanca.Controls.Add(Me._lblConto)
        Me._gbDatiBanca.Controls.Add(Me._lblCin)
        Me._gbDatiBanca.ForeColor = System.Drawing.Color.White
        Me._gbDatiBanca.Location = New System.Drawing.Point(6, 313)
        Me._gbDatiBanca.Name = "_gbDatiBanca"
        Me._gbDatiBanca.Size = New System.Drawing.Size(528, 150)
        Me._gbDatiBanca.TabIndex = 72
        Me._gbDatiBanca.TabStop = False
        Me._gbDatiBanca.Text = "Dati Bancari"
        '_txtIBan
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(12, 118)
        Me._txtIBan.MaxLength = 27
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(250, 20)
        Me._txtIBan.TabIndex = 44
        '_lblIBan
        Me._lblIBan.ForeColor = System.Drawing.Color.White
        Me._lblIBan.Location = New System.Drawing.Point(12, 99)
        Me._lblIBan.Name = "_lblIBan"
        Me._lblIBan.Size = New System.Drawing.Size(100, 20)
        Me._lblIBan.TabIndex = 43
        Me._lblIBan.Text = "IBan"
        '_txtBanca
        Me._txtBanca.BackColor = System.Drawing.Color.White
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(12, 34)
        Me._txtBanca.MaxLength = 11
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.ReadOnly = True
        Me._txtBanca.Size = New System.Drawing.Size(200, 20)
        Me._txtBanca.TabIndex = 39
        '_lblBanca
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(10, 17)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(100, 20)
        Me._lblBanca.TabIndex = 38
        Me._lblBanca.Text = "Banca"
        '_bnAgenzia
        Me._bnAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAgenzia.ForeColor = System.Drawing.Color.White
        Me._bnAgenzia.Location = New System.Drawing.Point(478, 30)
        Me._bnAgenzia.Name = "_bnAgenzia"
        Me._bnAgenzia.Size = New System.Drawing.Size(40, 24)
        Me._bnAgenzia.TabIndex = 49
        Me._bnAgenzia.Text = "..."
        '_bnBanca
        Me._bnBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnBanca.ForeColor = System.Drawing.Color.White
        Me._bnBanca.Location = New System.Drawing.Point(224, 31)
        Me._bnBanca.Name = "_bnBanca"
        Me._bnBanca.Size = New System.Drawing.Size(40, 23)
        Me._bnBanca.TabIndex = 40
        Me._bnBanca.Text = "..."
        '_txtAbi
        Me._txtAbi.BackColor = System.Drawing.SystemColors.Window
        Me._txtAbi.ForeColor = System.Drawing.Color.Black
        Me._txtAbi.Location = New System.Drawing.Point(12, 76)
        Me._txtAbi.MaxLength = 16
        Me._txtAbi.Name = "_txtAbi"
        Me._txtAbi.ReadOnly = True
        Me._txtAbi.Size = New System.Drawing.Size(100, 20)
        Me._txtAbi.TabIndex = 42
        '_lblAbi
        Me._lblAbi.ForeColor = System.Drawing.Color.White
        Me._lblAbi.Location = New System.Drawing.Point(10, 59)
        Me._lblAbi.Name = "_lblAbi"
        Me._lblAbi.Size = New System.Drawing.Size(100, 20)
        Me._lblAbi.TabIndex = 41
        Me._lblAbi.Text = "Abi"
        '_txtFrazione
        Me._txtFrazione.BackColor = System.Drawing.SystemColors.Window
        Me._txtFrazione.ForeColor = System.Drawing.Color.Black
        Me._txtFrazione.Location = New System.Drawing.Point(418, 118)
        Me._txtFrazione.MaxLength = 16
        Me._txtFrazione.Name = "_txtFrazione"
        Me._txtFrazione.ReadOnly = True
        Me._txtFrazione.Size = New System.Drawing.Size(100, 20)
        Me._txtFrazione.TabIndex = 57
        '_lblFrazione
        Me._lblFrazione.ForeColor = System.Drawing.Color.White
        Me._lblFrazione.Location = New System.Drawing.Point(416, 101)
        Me._lblFrazione.Name = "_lblFrazione"
        Me._lblFrazione.Size = New System.Drawing.Size(100, 20)
        Me._lblFrazione.TabIndex = 56
        Me._lblFrazione.Text = "Frazione"
        '_txtCin
        Me._txtCin.ForeColor = System.Drawing.Color.Black
        Me._txtCin.Location = New System.Drawing.Point(418, 76)
        Me._txtCin.MaxLength = 16
        Me._txtCin.Name = "_txtCin"
        Me._txtCin.Size = New System.Drawing.Size(100, 20)
        Me._txtCin.TabIndex = 53
        '_txtConto
        Me._txtConto.ForeColor = System.Drawing.Color.Black
        Me._txtConto.Location = New System.Drawing.Point(312, 76)
        Me._txtConto.MaxLength = 16
        Me._txtConto.Name = "_txtConto"
        Me._txtConto.Size = New System.Drawing.Size(100, 20)
        Me._txtConto.TabIndex = 51
        '_txtCab
        Me._txtCab.BackColor = System.Drawing.SystemColors.Window
        Me._txtCab.ForeColor = System.Drawing.Color.Black
        Me._txtCab.Location = New System.Drawing.Point(312, 118)
        Me._txtCab.MaxLength = 16
        Me._txtCab.Name = "_txtCab"
        Me._txtCab.ReadOnly = True
        Me._txtCab.Size = New System.Drawing.Size(100, 20)
        Me._txtCab.TabIndex = 55
        '_lblCab
        Me._lblCab.ForeColor = System.Drawing.Color.White
        Me._lblCab.Location = New System.Drawing.Point(310, 101)
        Me._lblCab.Name = "_lblCab"
        Me._lblCab.Size = New System.Drawing.Size(100, 20)
        Me._lblCab.TabIndex = 54
        Me._lblCab.Text = "Cab"
        '_txtBBan
        Me._txtBBan.ForeColor = System.Drawing.Color.Black
        Me._txtBBan.Location = New System.Drawing.Point(119, 76)
        Me._txtBBan.MaxLength = 16
        Me._txtBBan.Name = "_txtBBan"
        Me._txtBBan.Size = New System.Drawing.Size(143, 20)
        Me._txtBBan.TabIndex = 46
        '_txtAgenzia
        Me._txtAgenzia.BackColor = System.Drawing.Color.White
        Me._txtAgenzia.ForeColor = System.Drawing.Color.Black
        Me._txtAgenzia.Location = New System.Drawing.Point(312, 34)
        Me._txtAgenzia.MaxLength = 16
        Me._txtAgenzia.Name = "_txtAgenzia"
        Me._txtAgenzia.ReadOnly = True
        Me._txtAgenzia.Size = New System.Drawing.Size(150, 20)
        Me._txtAgenzia.TabIndex = 48
        '_lblAgenzia
        Me._lblAgenzia.ForeColor = System.Drawing.Color.White
        Me._lblAgenzia.Location = New System.Drawing.Point(310, 17)
        Me._lblAgenzia.Name = "_lblAgenzia"
        Me._lblAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblAgenzia.TabIndex = 47
        Me._lblAgenzia.Text = "Agenzia"
        '_lblBBan
        Me._lblBBan.ForeColor = System.Drawing.Color.White
        Me._lblBBan.Location = New System.Drawing.Point(118, 59)
        Me._lblBBan.Name = "_lblBBan"
        Me._lblBBan.Size = New System.Drawing.Size(100, 20)
        Me._lblBBan.TabIndex = 45
        Me._lblBBan.Text = "BBan"
        '_lblConto
        Me._lblConto.ForeColor = System.Drawing.Color.White
        Me._lblConto.Location = New System.Drawing.Point(310, 59)
        Me._lblConto.Name = "_lblConto"
        Me._lblConto.Size = New System.Drawing.Size(100, 20)
        Me._lblConto.TabIndex = 50
        Me._lblConto.Text = "Conto Corrente"
        '_lblCin
        Me._lblCin.ForeColor = System.Drawing.Color.White
        Me._lblCin.Location = New System.Drawing.Point(416, 59)
        Me._lblCin.Name = "_lblCin"
        Me._lblCin.Size = New System.Drawing.Size(100, 20)
        Me._lblCin.TabIndex = 52
        Me._lblCin.Text = "Cin"
        '_gbSconti
        Me._gbSconti.Controls.Add(Me._txtAliqMaggiorazione)
        Me._gbSconti.Controls.Add(Me._txtAliqSconto)
        Me._gbSconti.Controls.Add(Me._lblAliqMaggiorazione)
        Me._gbSconti.Controls.Add(Me._lblAliqSconto)
        Me._gbSconti.Controls.Add(Me._txtMaggiorazione)
        Me._gbSconti.Controls.Add(Me._txtSconto)
        Me._gbSconti.Controls.Add(Me._lblMaggiorazione)
        Me._gbSconti.Controls.Add(Me._lblSconto)
        Me._gbSconti.ForeColor = System.Drawing.Color.White
        Me._gbSconti.Location = New System.Drawing.Point(540, 188)
        Me._gbSconti.Name = "_gbSconti"
        Me._gbSconti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._gbSconti.Size = New System.Drawing.Size(186, 204)
        Me._gbSconti.TabIndex = 73
        Me._gbSconti.TabStop = False
        Me._gbSconti.Text = "Scontistica"
        '_txtAliqMaggiorazione
        Me._txtAliqMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqMaggiorazione.Location = New System.Drawing.Point(12, 168)
        Me._txtAliqMaggiorazione.Name = "_txtAliqMaggiorazione"
        Me._txtAliqMaggiorazione.Size = New System.Drawing.Size(150, 20)
        Me._txtAliqMaggiorazione.TabIndex = 66
        '_txtAliqSconto
        Me._txtAliqSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqSconto.Location = New System.Drawing.Point(12, 124)
        Me._txtAliqSconto.Name = "_txtAliqSconto"
        Me._txtAliqSconto.Size = New System.Drawing.Size(150, 20)
        Me._txtAliqSconto.TabIndex = 64
        '_lblAliqMaggiorazione
        Me._lblAliqMaggiorazione.AutoSize = True
        Me._lblAliqMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblAliqMaggiorazione.Location = New System.Drawing.Point(10, 151)
        Me._lblAliqMaggiorazione.Name = "_lblAliqMaggiorazione"
        Me._lblAliqMaggiorazione.Size = New System.Drawing.Size(54, 13)
        Me._lblAliqMaggiorazione.TabIndex = 65
        Me._lblAliqMaggiorazione.Text = "Aliq Magg"
        '_lblAliqSconto
        Me._lblAliqSconto.ForeColor = System.Drawing.Color.White
        Me._lblAliqSconto.Location = New System.Drawing.Point(10, 107)
        Me._lblAliqSconto.Name = "_lblAliqSconto"
        Me._lblAliqSconto.Size = New System.Drawing.Size(62, 23)
        Me._lblAliqSconto.TabIndex = 63
        Me._lblAliqSconto.Text = "Aliq sconto"
        '_txtMaggiorazione
        Me._txtMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMaggiorazione.Location = New System.Drawing.Point(13, 78)
        Me._txtMaggiorazione.Name = "_txtMaggiorazione"
        Me._txtMaggiorazione.Size = New System.Drawing.Size(150, 20)
        Me._txtMaggiorazione.TabIndex = 62
        '_txtSconto
        Me._txtSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSconto.Location = New System.Drawing.Point(12, 34)
        Me._txtSconto.Name = "_txtSconto"
        Me._txtSconto.Size = New System.Drawing.Size(150, 20)
        Me._txtSconto.TabIndex = 60
        '_lblMaggiorazione
        Me._lblMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblMaggiorazione.Location = New System.Drawing.Point(11, 61)
        Me._lblMaggiorazione.Name = "_lblMaggiorazione"
        Me._lblMaggiorazione.Size = New System.Drawing.Size(100, 20)
        Me._lblMaggiorazione.TabIndex = 61
        Me._lblMaggiorazione.Text = "Magg"
        '_lblSconto
        Me._lblSconto.ForeColor = System.Drawing.Color.White
        Me._lblSconto.Location = New System.Drawing.Point(10, 17)
        Me._lblSconto.Name = "_lblSconto"
        Me._lblSconto.Size = New System.Drawing.Size(100, 20)
        Me._lblSconto.TabIndex = 59
        Me._lblSconto.Text = "Sconto"
        '_gbDatiFisc
        Me._gbDatiFisc.Controls.Add(Me._txtCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._lblCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._txtIva)
        Me._gbDatiFisc.Controls.Add(Me._lblIva)
        Me._gbDatiFisc.ForeColor = System.Drawing.Color.White
        Me._gbDatiFisc.Location = New System.Drawing.Point(540, 6)
        Me._gbDatiFisc.Name = "_gbDatiFisc"
        Me._gbDatiFisc.Size = New System.Drawing.Size(188, 104)
        Me._gbDatiFisc.TabIndex = 70
        Me._gbDatiFisc.TabStop = False
        Me._gbDatiFisc.Text = "Dati Fiscali"
        '_txtCodFiscale
        Me._txtCodFiscale.BackColor = System.Drawing.Color.Yellow
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(11, 74)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(150, 20)
        Me._txtCodFiscale.TabIndex = 33
        '_lblCodFiscale
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(9, 57)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 32
        Me._lblCodFiscale.Text = "Codice fiscale"
        '_txtIva
        Me._txtIva.BackColor = System.Drawing.Color.Yellow
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.Location = New System.Drawing.Point(12, 34)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(150, 20)
        Me._txtIva.TabIndex = 31
        '_lblIva
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(10, 17)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 30
        Me._lblIva.Text = "Partita IVA"
        '_gbRecapiti
        Me._gbRecapiti.Controls.Add(Me._txtTelefono)
        Me._gbRecapiti.Controls.Add(Me._txtVia)
        Me._gbRecapiti.Controls.Add(Me._lblTelefono)
        Me._gbRecapiti.Controls.Add(Me._lblVia)
        Me._gbRecapiti.Controls.Add(Me._cmbComune)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.Controls.Add(Me._txtFax)
        Me._gbRecapiti.Controls.Add(Me._txtCellulare)
        Me._gbRecapiti.Controls.Add(Me._lblFax)
        Me._gbRecapiti.Controls.Add(Me._txtMail)
        Me._gbRecapiti.Controls.Add(Me._lblCellulare)
        Me._gbRecapiti.Controls.Add(Me._txtWeb)
        Me._gbRecapiti.Controls.Add(Me._lblMail)
        Me._gbRecapiti.Controls.Add(Me._lblWeb)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(6, 157)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(528, 150)
        Me._gbRecapiti.TabIndex = 69
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Domicili e Recapiti"
        '_txtTelefono
        Me._txtTelefono.ForeColor = System.Drawing.Color.Black
        Me._txtTelefono.Location = New System.Drawing.Point(12, 76)
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(100, 20)
        Me._txtTelefono.TabIndex = 20
        '_txtVia
        Me._txtVia.BackColor = System.Drawing.Color.Yellow
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(12, 34)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(250, 20)
        Me._txtVia.TabIndex = 16
        '_lblTelefono
        Me._lblTelefono.ForeColor = System.Drawing.Color.White
        Me._lblTelefono.Location = New System.Drawing.Point(10, 59)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 19
        Me._lblTelefono.Text = "Telefono"
        '_lblVia
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 17)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 15
        Me._lblVia.Text = "Indirizzo"
        '_cmbComune
        Me._cmbComune.BackColor = System.Drawing.Color.White
        Me._cmbComune.Location = New System.Drawing.Point(312, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(200, 21)
        Me._cmbComune.TabIndex = 18
        '_lblComune
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(310, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(91, 23)
        Me._lblComune.TabIndex = 17
        Me._lblComune.Text = "Comune"
        '_txtFax
        Me._txtFax.ForeColor = System.Drawing.Color.Black
        Me._txtFax.Location = New System.Drawing.Point(118, 76)
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(100, 20)
        Me._txtFax.TabIndex = 22
        '_txtCellulare
        Me._txtCellulare.ForeColor = System.Drawing.Color.Black
        Me._txtCellulare.Location = New System.Drawing.Point(224, 76)
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(100, 20)
        Me._txtCellulare.TabIndex = 24
        '_lblFax
        Me._lblFax.ForeColor = System.Drawing.Color.White
        Me._lblFax.Location = New System.Drawing.Point(116, 59)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(100, 20)
        Me._lblFax.TabIndex = 21
        Me._lblFax.Text = "Fax"
        '_txtMail
        Me._txtMail.ForeColor = System.Drawing.Color.Black
        Me._txtMail.Location = New System.Drawing.Point(12, 118)
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(250, 20)
        Me._txtMail.TabIndex = 26
        '_lblCellulare
        Me._lblCellulare.ForeColor = System.Drawing.Color.White
        Me._lblCellulare.Location = New System.Drawing.Point(222, 59)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(100, 20)
        Me._lblCellulare.TabIndex = 23
        Me._lblCellulare.Text = "Cellulare"
        '_txtWeb
        Me._txtWeb.ForeColor = System.Drawing.Color.Black
        Me._txtWeb.Location = New System.Drawing.Point(282, 118)
        Me._txtWeb.Name = "_txtWeb"
        Me._txtWeb.Size = New System.Drawing.Size(230, 20)
        Me._txtWeb.TabIndex = 28
        '_lblMail
        Me._lblMail.ForeColor = System.Drawing.Color.White
        Me._lblMail.Location = New System.Drawing.Point(10, 101)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(100, 20)
        Me._lblMail.TabIndex = 25
        Me._lblMail.Text = "Mail"
        '_lblWeb
        Me._lblWeb.ForeColor = System.Drawing.Color.White
        Me._lblWeb.Location = New System.Drawing.Point(280, 101)
        Me._lblWeb.Name = "_lblWeb"
        Me._lblWeb.Size = New System.Drawing.Size(100, 20)
        Me._lblWeb.TabIndex = 27
        Me._lblWeb.Text = "Web"
        '_gbGeneral
        Me._gbGeneral.Controls.Add(Me._dtpDataDiNascita)
        Me._gbGeneral.Controls.Add(Me._lblDataDiNascita)
        Me._gbGeneral.Controls.Add(Me._txtCognome)
        Me._gbGeneral.Controls.Add(Me._txtCodCliente)
        Me._gbGeneral.Controls.Add(Me._txtNome)
        Me._gbGeneral.Controls.Add(Me._txtNomeBreve)
        Me._gbGeneral.Controls.Add(Me._cmbTipologiaCliente)
        Me._gbGeneral.Controls.Add(Me._lblTipologiaCliente)
        Me._gbGeneral.Controls.Add(Me._lblNomeBreve)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCodice)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCognome)
        Me._gbGeneral.Controls.Add(Me._lblNome)
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(6, 6)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(528, 150)
        Me._gbGeneral.TabIndex = 68
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Dati Anagrafici"
        '_dtpDataDiNascita
        Me._dtpDataDiNascita.Location = New System.Drawing.Point(324, 118)
        Me._dtpDataDiNascita.Name = "_dtpDataDiNascita"
        Me._dtpDataDiNascita.Size = New System.Drawing.Size(190, 20)
        Me._dtpDataDiNascita.TabIndex = 15
        '_lblDataDiNascita
        Me._lblDataDiNascita.ForeColor = System.Drawing.Color.White
        Me._lblDataDiNascita.Location = New System.Drawing.Point(324, 101)
        Me._lblDataDiNascita.Name = "_lblDataDiNascita"
        Me._lblDataDiNascita.Size = New System.Drawing.Size(100, 20)
        Me._lblDataDiNascita.TabIndex = 14
        Me._lblDataDiNascita.Text = "Data di nascita"
        '_txtCognome
        Me._txtCognome.Location = New System.Drawing.Point(12, 118)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 9
        '_txtCodCliente
        Me._txtCodCliente.Enabled = False
        Me._txtCodCliente.Location = New System.Drawing.Point(412, 11)
        Me._txtCodCliente.Name = "_txtCodCliente"
        Me._txtCodCliente.Size = New System.Drawing.Size(100, 20)
        Me._txtCodCliente.TabIndex = 3
        Me._txtCodCliente.Visible = False
        '_txtNome
        Me._txtNome.AcceptsReturn = True
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 11
        '_txtNomeBreve
        Me._txtNomeBreve.BackColor = System.Drawing.Color.White
        Me._txtNomeBreve.ForeColor = System.Drawing.Color.Black
        Me._txtNomeBreve.Location = New System.Drawing.Point(324, 76)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.Size = New System.Drawing.Size(188, 20)
        Me._txtNomeBreve.TabIndex = 13
        '_cmbTipologiaCliente
        Me._cmbTipologiaCliente.BackColor = System.Drawing.Color.White
        Me._cmbTipologiaCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipologiaCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbTipologiaCliente.Location = New System.Drawing.Point(13, 34)
        Me._cmbTipologiaCliente.Name = "_cmbTipologiaCliente"
        Me._cmbTipologiaCliente.Size = New System.Drawing.Size(499, 21)
        Me._cmbTipologiaCliente.TabIndex = 5
        '_lblTipologiaCliente
        Me._lblTipologiaCliente.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaCliente.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologiaCliente.Name = "_lblTipologiaCliente"
        Me._lblTipologiaCliente.Size = New System.Drawing.Size(176, 23)
        Me._lblTipologiaCliente.TabIndex = 4
        Me._lblTipologiaCliente.Text = "Tipologia Cliente"
        '_lblNomeBreve
        Me._lblNomeBreve.ForeColor = System.Drawing.Color.White
        Me._lblNomeBreve.Location = New System.Drawing.Point(324, 59)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(100, 20)
        Me._lblNomeBreve.TabIndex = 12
        Me._lblNomeBreve.Text = "Nome breve"
        '_txtDenominazione
        Me._txtDenominazione.BackColor = System.Drawing.Color.Yellow
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 76)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(306, 20)
        Me._txtDenominazione.TabIndex = 7
        '_lblCodice
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(351, 11)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(55, 20)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.Text = "Codice"
        Me._lblCodice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodice.Visible = False
        '_lblDenominazione
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 6
        Me._lblDenominazione.Text = "Denominazione"
        '_lblCognome
        Me._lblCognome.ForeColor = System.Drawing.Color.White
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 8
        Me._lblCognome.Text = "Cognome"
        '_lblNome
        Me._lblNome.ForeColor = System.Drawing.Color.White
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 10
        Me._lblNome.Text = "Nome"
        '_tbpAnnotazioni
        Me._tbpAnnotazioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpAnnotazioni.Controls.Add(Me._grbNote)
        Me._tbpAnnotazioni.Location = New System.Drawing.Point(4, 22)
        Me._tbpAnnotazioni.Name = "_tbpAnnotazioni"
        Me._tbpAnnotazioni.Size = New System.Drawing.Size(735, 507)
        Me._tbpAnnotazioni.TabIndex = 2
        Me._tbpAnnotazioni.Text = "Annotazioni"
        '_grbNote
        Me._grbNote.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbNote.Controls.Add(Me._cmbStampantiDiSistema)
        Me._grbNote.Controls.Add(Me._bnStampaCronologia)
        Me._grbNote.Controls.Add(Me._lblCronologiaTrattamenti)
        Me._grbNote.Controls.Add(Me._lswCronologiaTrattamenti)
        Me._grbNote.Controls.Add(Me._bnCancellaTutto)
        Me._grbNote.Controls.Add(Me._bnOperatore)
        Me._grbNote.Controls.Add(Me._bnAggiungiSeparatore)
        Me._grbNote.Controls.Add(Me._bnAggiungiData)
        Me._grbNote.Controls.Add(Me._txtNoteSensibili)
        Me._grbNote.Controls.Add(Me._lblNoteSensibili)
        Me._grbNote.ForeColor = System.Drawing.Color.White
        Me._grbNote.Location = New System.Drawing.Point(6, 6)
        Me._grbNote.Name = "_grbNote"
        Me._grbNote.Size = New System.Drawing.Size(719, 447)
        Me._grbNote.TabIndex = 71
        Me._grbNote.TabStop = False
        Me._grbNote.Text = "Annotazioni"
        '_cmbStampantiDiSistema
        Me._cmbStampantiDiSistema.FormattingEnabled = True
        Me._cmbStampantiDiSistema.Location = New System.Drawing.Point(423, 409)
        Me._cmbStampantiDiSistema.Name = "_cmbStampantiDiSistema"
        Me._cmbStampantiDiSistema.Size = New System.Drawing.Size(290, 21)
        Me._cmbStampantiDiSistema.TabIndex = 80
        '_bnStampaCronologia
        Me._bnStampaCronologia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaCronologia.Location = New System.Drawing.Point(338, 407)
        Me._bnStampaCronologia.Name = "_bnStampaCronologia"
        Me._bnStampaCronologia.Size = New System.Drawing.Size(79, 26)
        Me._bnStampaCronologia.TabIndex = 79
        Me._bnStampaCronologia.Text = "Stampa"
        Me._bnStampaCronologia.UseVisualStyleBackColor = False
        '_lblCronologiaTrattamenti
        Me._lblCronologiaTrattamenti.AutoSize = True
        Me._lblCronologiaTrattamenti.ForeColor = System.Drawing.Color.White
        Me._lblCronologiaTrattamenti.Location = New System.Drawing.Point(338, 36)
        Me._lblCronologiaTrattamenti.Name = "_lblCronologiaTrattamenti"
        Me._lblCronologiaTrattamenti.Size = New System.Drawing.Size(109, 13)
        Me._lblCronologiaTrattamenti.TabIndex = 78
        Me._lblCronologiaTrattamenti.Text = "Cronologia trattamenti"
        '_lswCronologiaTrattamenti
        Me._lswCronologiaTrattamenti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._col00, Me._col01, Me._col02, Me._col03})
        Me._lswCronologiaTrattamenti.FullRowSelect = True
        Me._lswCronologiaTrattamenti.HideSelection = False
        Me._lswCronologiaTrattamenti.Location = New System.Drawing.Point(338, 59)
        Me._lswCronologiaTrattamenti.MultiSelect = False
        Me._lswCronologiaTrattamenti.Name = "_lswCronologiaTrattamenti"
        Me._lswCronologiaTrattamenti.Size = New System.Drawing.Size(375, 344)
        Me._lswCronologiaTrattamenti.TabIndex = 77
        Me._lswCronologiaTrattamenti.UseCompatibleStateImageBehavior = False
        Me._lswCronologiaTrattamenti.View = System.Windows.Forms.View.Details
        '_col00
        Me._col00.Text = "QTA"
        Me._col00.Width = 40
        '_col01
        Me._col01.Text = "PRODOTTO"
        Me._col01.Width = 90
        '_col02
        Me._col02.Text = "NOTE"
        Me._col02.Width = 130
        '_col03
        Me._col03.Text = "DATA"
        Me._col03.Width = 90
        '_bnCancellaTutto
        Me._bnCancellaTutto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCancellaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCancellaTutto.ForeColor = System.Drawing.Color.Red
        Me._bnCancellaTutto.Location = New System.Drawing.Point(304, 30)
        Me._bnCancellaTutto.Name = "_bnCancellaTutto"
        Me._bnCancellaTutto.Size = New System.Drawing.Size(28, 23)
        Me._bnCancellaTutto.TabIndex = 35
        Me._bnCancellaTutto.Text = "X"
        Me._bnCancellaTutto.UseVisualStyleBackColor = False
        '_bnOperatore
        Me._bnOperatore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnOperatore.ForeColor = System.Drawing.Color.White
        Me._bnOperatore.Location = New System.Drawing.Point(100, 30)
        Me._bnOperatore.Name = "_bnOperatore"
        Me._bnOperatore.Size = New System.Drawing.Size(79, 23)
        Me._bnOperatore.TabIndex = 34
        Me._bnOperatore.Text = "Operatore"
        Me._bnOperatore.UseVisualStyleBackColor = False
        '_bnAggiungiSeparatore
        Me._bnAggiungiSeparatore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiungiSeparatore.ForeColor = System.Drawing.Color.White
        Me._bnAggiungiSeparatore.Location = New System.Drawing.Point(270, 30)
        Me._bnAggiungiSeparatore.Name = "_bnAggiungiSeparatore"
        Me._bnAggiungiSeparatore.Size = New System.Drawing.Size(28, 23)
        Me._bnAggiungiSeparatore.TabIndex = 33
        Me._bnAggiungiSeparatore.Text = "---"
        Me._bnAggiungiSeparatore.UseVisualStyleBackColor = False
        '_bnAggiungiData
        Me._bnAggiungiData.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiungiData.ForeColor = System.Drawing.Color.White
        Me._bnAggiungiData.Location = New System.Drawing.Point(185, 30)
        Me._bnAggiungiData.Name = "_bnAggiungiData"
        Me._bnAggiungiData.Size = New System.Drawing.Size(79, 23)
        Me._bnAggiungiData.TabIndex = 32
        Me._bnAggiungiData.Text = "Data odierna"
        Me._bnAggiungiData.UseVisualStyleBackColor = False
        '_txtNoteSensibili
        Me._txtNoteSensibili.ForeColor = System.Drawing.Color.Black
        Me._txtNoteSensibili.Location = New System.Drawing.Point(6, 59)
        Me._txtNoteSensibili.Multiline = True
        Me._txtNoteSensibili.Name = "_txtNoteSensibili"
        Me._txtNoteSensibili.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtNoteSensibili.Size = New System.Drawing.Size(326, 373)
        Me._txtNoteSensibili.TabIndex = 31
        '_lblNoteSensibili
        Me._lblNoteSensibili.ForeColor = System.Drawing.Color.White
        Me._lblNoteSensibili.Location = New System.Drawing.Point(6, 36)
        Me._lblNoteSensibili.Name = "_lblNoteSensibili"
        Me._lblNoteSensibili.Size = New System.Drawing.Size(100, 20)
        Me._lblNoteSensibili.TabIndex = 30
        Me._lblNoteSensibili.Text = "Note sensibili"
        '_tbpFidelity
        Me._tbpFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpFidelity.Controls.Add(Me.GroupBox1)
        Me._tbpFidelity.Controls.Add(Me._lstFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbPeriodoValiditaFidelity)
        Me._tbpFidelity.Controls.Add(Me._bnStampaFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbPremi)
        Me._tbpFidelity.Controls.Add(Me._bnInserisciFidelity)
        Me._tbpFidelity.Controls.Add(Me._bnAnnullaFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbCodici)
        Me._tbpFidelity.Controls.Add(Me._grbFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbMovimenti)
        Me._tbpFidelity.Location = New System.Drawing.Point(4, 22)
        Me._tbpFidelity.Name = "_tbpFidelity"
        Me._tbpFidelity.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpFidelity.Size = New System.Drawing.Size(735, 507)
        Me._tbpFidelity.TabIndex = 1
        Me._tbpFidelity.Text = "Fidelity"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me._cmb_categorie)
        Me.GroupBox1.Controls.Add(Me._dgv_categorieEscluse)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(13, 341)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 161)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Categorie Escluse"
        '_cmb_categorie
        Me._cmb_categorie.FormattingEnabled = True
        Me._cmb_categorie.Location = New System.Drawing.Point(10, 15)
        Me._cmb_categorie.Name = "_cmb_categorie"
        Me._cmb_categorie.Size = New System.Drawing.Size(173, 21)
        Me._cmb_categorie.TabIndex = 77
        '_dgv_categorieEscluse
        Me._dgv_categorieEscluse.AllowUserToAddRows = False
        Me._dgv_categorieEscluse.AllowUserToDeleteRows = False
        Me._dgv_categorieEscluse.AllowUserToResizeColumns = False
        Me._dgv_categorieEscluse.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_categorieEscluse.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_categorieEscluse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_categorieEscluse.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_categorieEscluse.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_categorieEscluse.Location = New System.Drawing.Point(10, 39)
        Me._dgv_categorieEscluse.Name = "_dgv_categorieEscluse"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_categorieEscluse.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_categorieEscluse.RowHeadersVisible = False
        Me._dgv_categorieEscluse.Size = New System.Drawing.Size(173, 116)
        Me._dgv_categorieEscluse.TabIndex = 77
        '_lstFidelity
        Me._lstFidelity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lstFidelity.FullRowSelect = True
        Me._lstFidelity.HideSelection = False
        Me._lstFidelity.Location = New System.Drawing.Point(209, 343)
        Me._lstFidelity.MultiSelect = False
        Me._lstFidelity.Name = "_lstFidelity"
        Me._lstFidelity.Size = New System.Drawing.Size(408, 159)
        Me._lstFidelity.TabIndex = 76
        Me._lstFidelity.UseCompatibleStateImageBehavior = False
        Me._lstFidelity.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "BARCODE"
        Me.ColumnHeader1.Width = 124
        'ColumnHeader2
        Me.ColumnHeader2.Text = "TIPOLOGIA"
        Me.ColumnHeader2.Width = 146
        'ColumnHeader3
        Me.ColumnHeader3.Text = "VALORE CORRENTE"
        Me.ColumnHeader3.Width = 140
        '_grbPeriodoValiditaFidelity
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._dtpDataInizioValiditaFidelity)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._lblInizioValidita)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._dtpDataScadenzaFidelity)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._lblDataScadenzaFidelity)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._chkValiditaPeriodicaFidelity)
        Me._grbPeriodoValiditaFidelity.ForeColor = System.Drawing.Color.White
        Me._grbPeriodoValiditaFidelity.Location = New System.Drawing.Point(13, 263)
        Me._grbPeriodoValiditaFidelity.Name = "_grbPeriodoValiditaFidelity"
        Me._grbPeriodoValiditaFidelity.Size = New System.Drawing.Size(445, 75)
        Me._grbPeriodoValiditaFidelity.TabIndex = 74
        Me._grbPeriodoValiditaFidelity.TabStop = False
        Me._grbPeriodoValiditaFidelity.Text = "Periodo validità"
        '_dtpDataInizioValiditaFidelity
        Me._dtpDataInizioValiditaFidelity.Location = New System.Drawing.Point(9, 40)
        Me._dtpDataInizioValiditaFidelity.Name = "_dtpDataInizioValiditaFidelity"
        Me._dtpDataInizioValiditaFidelity.Size = New System.Drawing.Size(181, 20)
        Me._dtpDataInizioValiditaFidelity.TabIndex = 75
        '_lblInizioValidita
        Me._lblInizioValidita.ForeColor = System.Drawing.Color.White
        Me._lblInizioValidita.Location = New System.Drawing.Point(6, 24)
        Me._lblInizioValidita.Name = "_lblInizioValidita"
        Me._lblInizioValidita.Size = New System.Drawing.Size(135, 20)
        Me._lblInizioValidita.TabIndex = 76
        Me._lblInizioValidita.Text = "Inizio validità"
        '_dtpDataScadenzaFidelity
        Me._dtpDataScadenzaFidelity.Location = New System.Drawing.Point(207, 40)
        Me._dtpDataScadenzaFidelity.Name = "_dtpDataScadenzaFidelity"
        Me._dtpDataScadenzaFidelity.Size = New System.Drawing.Size(181, 20)
        Me._dtpDataScadenzaFidelity.TabIndex = 73
        '_lblDataScadenzaFidelity
        Me._lblDataScadenzaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblDataScadenzaFidelity.Location = New System.Drawing.Point(209, 24)
        Me._lblDataScadenzaFidelity.Name = "_lblDataScadenzaFidelity"
        Me._lblDataScadenzaFidelity.Size = New System.Drawing.Size(94, 20)
        Me._lblDataScadenzaFidelity.TabIndex = 74
        Me._lblDataScadenzaFidelity.Text = "Data scadenza"
        '_chkValiditaPeriodicaFidelity
        Me._chkValiditaPeriodicaFidelity.ForeColor = System.Drawing.Color.White
        Me._chkValiditaPeriodicaFidelity.Location = New System.Drawing.Point(309, 9)
        Me._chkValiditaPeriodicaFidelity.Name = "_chkValiditaPeriodicaFidelity"
        Me._chkValiditaPeriodicaFidelity.Size = New System.Drawing.Size(130, 25)
        Me._chkValiditaPeriodicaFidelity.TabIndex = 77
        Me._chkValiditaPeriodicaFidelity.Text = "Attiva scadenza"
        Me._chkValiditaPeriodicaFidelity.UseVisualStyleBackColor = True
        '_bnStampaFidelity
        Me._bnStampaFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaFidelity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnStampaFidelity.ForeColor = System.Drawing.Color.White
        Me._bnStampaFidelity.Location = New System.Drawing.Point(623, 380)
        Me._bnStampaFidelity.Name = "_bnStampaFidelity"
        Me._bnStampaFidelity.Size = New System.Drawing.Size(97, 32)
        Me._bnStampaFidelity.TabIndex = 75
        Me._bnStampaFidelity.Text = "Stampa Card"
        Me._bnStampaFidelity.UseVisualStyleBackColor = False
        '_grbPremi
        Me._grbPremi.Controls.Add(Me._chkBonusRipetitivoFidelity)
        Me._grbPremi.Controls.Add(Me._txtBonusApplicatoFidelity)
        Me._grbPremi.Controls.Add(Me._lblBonusApplicato)
        Me._grbPremi.Controls.Add(Me._txtSogliaBonusFidelity)
        Me._grbPremi.Controls.Add(Me._lblSogliaBonus)
        Me._grbPremi.ForeColor = System.Drawing.Color.White
        Me._grbPremi.Location = New System.Drawing.Point(464, 263)
        Me._grbPremi.Name = "_grbPremi"
        Me._grbPremi.Size = New System.Drawing.Size(254, 75)
        Me._grbPremi.TabIndex = 52
        Me._grbPremi.TabStop = False
        Me._grbPremi.Text = "Premi"
        '_chkBonusRipetitivoFidelity
        Me._chkBonusRipetitivoFidelity.AutoSize = True
        Me._chkBonusRipetitivoFidelity.ForeColor = System.Drawing.Color.White
        Me._chkBonusRipetitivoFidelity.Location = New System.Drawing.Point(173, 44)
        Me._chkBonusRipetitivoFidelity.Name = "_chkBonusRipetitivoFidelity"
        Me._chkBonusRipetitivoFidelity.Size = New System.Drawing.Size(70, 17)
        Me._chkBonusRipetitivoFidelity.TabIndex = 49
        Me._chkBonusRipetitivoFidelity.Text = "Ripetitivo"
        Me._chkBonusRipetitivoFidelity.UseVisualStyleBackColor = True
        '_txtBonusApplicatoFidelity
        Me._txtBonusApplicatoFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtBonusApplicatoFidelity.Location = New System.Drawing.Point(8, 42)
        Me._txtBonusApplicatoFidelity.MaxLength = 11
        Me._txtBonusApplicatoFidelity.Name = "_txtBonusApplicatoFidelity"
        Me._txtBonusApplicatoFidelity.Size = New System.Drawing.Size(73, 20)
        Me._txtBonusApplicatoFidelity.TabIndex = 48
        Me._txtBonusApplicatoFidelity.Text = "0"
        '_lblBonusApplicato
        Me._lblBonusApplicato.ForeColor = System.Drawing.Color.White
        Me._lblBonusApplicato.Location = New System.Drawing.Point(5, 24)
        Me._lblBonusApplicato.Name = "_lblBonusApplicato"
        Me._lblBonusApplicato.Size = New System.Drawing.Size(85, 20)
        Me._lblBonusApplicato.TabIndex = 47
        Me._lblBonusApplicato.Text = "Bonus applicato"
        '_txtSogliaBonusFidelity
        Me._txtSogliaBonusFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtSogliaBonusFidelity.Location = New System.Drawing.Point(94, 43)
        Me._txtSogliaBonusFidelity.MaxLength = 11
        Me._txtSogliaBonusFidelity.Name = "_txtSogliaBonusFidelity"
        Me._txtSogliaBonusFidelity.Size = New System.Drawing.Size(73, 20)
        Me._txtSogliaBonusFidelity.TabIndex = 46
        Me._txtSogliaBonusFidelity.Text = "0"
        '_lblSogliaBonus
        Me._lblSogliaBonus.ForeColor = System.Drawing.Color.White
        Me._lblSogliaBonus.Location = New System.Drawing.Point(92, 24)
        Me._lblSogliaBonus.Name = "_lblSogliaBonus"
        Me._lblSogliaBonus.Size = New System.Drawing.Size(106, 20)
        Me._lblSogliaBonus.TabIndex = 45
        Me._lblSogliaBonus.Text = "Soglia bonus"
        '_bnInserisciFidelity
        Me._bnInserisciFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisciFidelity.ForeColor = System.Drawing.Color.White
        Me._bnInserisciFidelity.Location = New System.Drawing.Point(623, 342)
        Me._bnInserisciFidelity.Name = "_bnInserisciFidelity"
        Me._bnInserisciFidelity.Size = New System.Drawing.Size(97, 32)
        Me._bnInserisciFidelity.TabIndex = 72
        Me._bnInserisciFidelity.Text = "Inserisci Card"
        Me._bnInserisciFidelity.UseVisualStyleBackColor = False
        '_bnAnnullaFidelity
        Me._bnAnnullaFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnullaFidelity.ForeColor = System.Drawing.Color.White
        Me._bnAnnullaFidelity.Location = New System.Drawing.Point(623, 418)
        Me._bnAnnullaFidelity.Name = "_bnAnnullaFidelity"
        Me._bnAnnullaFidelity.Size = New System.Drawing.Size(97, 32)
        Me._bnAnnullaFidelity.TabIndex = 73
        Me._bnAnnullaFidelity.Text = "Annulla"
        Me._bnAnnullaFidelity.UseVisualStyleBackColor = False
        '_grbCodici
        Me._grbCodici.Controls.Add(Me._txtImprontaBiometricaFidelity)
        Me._grbCodici.Controls.Add(Me._lblImprontaBiometrica)
        Me._grbCodici.Controls.Add(Me._txtBarcode2DFidelity)
        Me._grbCodici.Controls.Add(Me._lblarcode2DFidelity)
        Me._grbCodici.Controls.Add(Me._txtBarcodeFidelity)
        Me._grbCodici.Controls.Add(Me._lblBarcodeFidelity)
        Me._grbCodici.ForeColor = System.Drawing.Color.White
        Me._grbCodici.Location = New System.Drawing.Point(13, 204)
        Me._grbCodici.Name = "_grbCodici"
        Me._grbCodici.Size = New System.Drawing.Size(445, 59)
        Me._grbCodici.TabIndex = 51
        Me._grbCodici.TabStop = False
        Me._grbCodici.Text = "Codici a barre"
        '_txtImprontaBiometricaFidelity
        Me._txtImprontaBiometricaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtImprontaBiometricaFidelity.Location = New System.Drawing.Point(292, 31)
        Me._txtImprontaBiometricaFidelity.MaxLength = 50
        Me._txtImprontaBiometricaFidelity.Name = "_txtImprontaBiometricaFidelity"
        Me._txtImprontaBiometricaFidelity.Size = New System.Drawing.Size(132, 20)
        Me._txtImprontaBiometricaFidelity.TabIndex = 59
        '_lblImprontaBiometrica
        Me._lblImprontaBiometrica.ForeColor = System.Drawing.Color.White
        Me._lblImprontaBiometrica.Location = New System.Drawing.Point(290, 15)
        Me._lblImprontaBiometrica.Name = "_lblImprontaBiometrica"
        Me._lblImprontaBiometrica.Size = New System.Drawing.Size(121, 20)
        Me._lblImprontaBiometrica.TabIndex = 58
        Me._lblImprontaBiometrica.Text = "Impronta biometrica"
        '_txtBarcode2DFidelity
        Me._txtBarcode2DFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtBarcode2DFidelity.Location = New System.Drawing.Point(154, 31)
        Me._txtBarcode2DFidelity.MaxLength = 11
        Me._txtBarcode2DFidelity.Name = "_txtBarcode2DFidelity"
        Me._txtBarcode2DFidelity.Size = New System.Drawing.Size(132, 20)
        Me._txtBarcode2DFidelity.TabIndex = 57
        '_lblarcode2DFidelity
        Me._lblarcode2DFidelity.ForeColor = System.Drawing.Color.White
        Me._lblarcode2DFidelity.Location = New System.Drawing.Point(152, 16)
        Me._lblarcode2DFidelity.Name = "_lblarcode2DFidelity"
        Me._lblarcode2DFidelity.Size = New System.Drawing.Size(121, 20)
        Me._lblarcode2DFidelity.TabIndex = 56
        Me._lblarcode2DFidelity.Text = "Barcode 2D card"
        '_txtBarcodeFidelity
        Me._txtBarcodeFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtBarcodeFidelity.Location = New System.Drawing.Point(15, 31)
        Me._txtBarcodeFidelity.MaxLength = 11
        Me._txtBarcodeFidelity.Name = "_txtBarcodeFidelity"
        Me._txtBarcodeFidelity.Size = New System.Drawing.Size(132, 20)
        Me._txtBarcodeFidelity.TabIndex = 55
        '_lblBarcodeFidelity
        Me._lblBarcodeFidelity.ForeColor = System.Drawing.Color.White
        Me._lblBarcodeFidelity.Location = New System.Drawing.Point(12, 15)
        Me._lblBarcodeFidelity.Name = "_lblBarcodeFidelity"
        Me._lblBarcodeFidelity.Size = New System.Drawing.Size(121, 20)
        Me._lblBarcodeFidelity.TabIndex = 54
        Me._lblBarcodeFidelity.Text = "Barcode card"
        '_grbFidelity
        Me._grbFidelity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._grbFidelity.Controls.Add(Me._pcbLogoCard)
        Me._grbFidelity.Controls.Add(Me._chkStampaTagliandoFidelity)
        Me._grbFidelity.Controls.Add(Me._txtResiduoRossaFidelity)
        Me._grbFidelity.Controls.Add(Me._txtFidoFidelity)
        Me._grbFidelity.Controls.Add(Me._bnImmagineFidelity)
        Me._grbFidelity.Controls.Add(Me._txtImmagineFidelity)
        Me._grbFidelity.Controls.Add(Me._lblImmagineFidelity)
        Me._grbFidelity.Controls.Add(Me._cmbUnitaMisuraFidelity)
        Me._grbFidelity.Controls.Add(Me._txtPuntiFidelity)
        Me._grbFidelity.Controls.Add(Me._lblUguale)
        Me._grbFidelity.Controls.Add(Me._lblPuntiFidelity)
        Me._grbFidelity.Controls.Add(Me._txtImportoCorrenteFidelity)
        Me._grbFidelity.Controls.Add(Me._lblImportoCorrenteFidelity)
        Me._grbFidelity.Controls.Add(Me._cmbTipologiaFidelity)
        Me._grbFidelity.Controls.Add(Me._lblTipologiaFidelity)
        Me._grbFidelity.Controls.Add(Me._txtEuroFidelity)
        Me._grbFidelity.Controls.Add(Me._lblEuroFidelity)
        Me._grbFidelity.Controls.Add(Me._lblUnitaMisuraFidelity)
        Me._grbFidelity.Controls.Add(Me._lblFidoMassimoFidelity)
        Me._grbFidelity.Controls.Add(Me._lblResiduoRossaFidelity)
        Me._grbFidelity.ForeColor = System.Drawing.Color.White
        Me._grbFidelity.Location = New System.Drawing.Point(13, 3)
        Me._grbFidelity.Name = "_grbFidelity"
        Me._grbFidelity.Size = New System.Drawing.Size(445, 197)
        Me._grbFidelity.TabIndex = 50
        Me._grbFidelity.TabStop = False
        Me._grbFidelity.Text = "Fidelity"
        '_pcbLogoCard
        Me._pcbLogoCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbLogoCard.Location = New System.Drawing.Point(235, 64)
        Me._pcbLogoCard.Name = "_pcbLogoCard"
        Me._pcbLogoCard.Size = New System.Drawing.Size(176, 33)
        Me._pcbLogoCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pcbLogoCard.TabIndex = 71
        Me._pcbLogoCard.TabStop = False
        Me._pcbLogoCard.Visible = False
        '_chkStampaTagliandoFidelity
        Me._chkStampaTagliandoFidelity.AutoSize = True
        Me._chkStampaTagliandoFidelity.ForeColor = System.Drawing.Color.White
        Me._chkStampaTagliandoFidelity.Location = New System.Drawing.Point(315, 35)
        Me._chkStampaTagliandoFidelity.Name = "_chkStampaTagliandoFidelity"
        Me._chkStampaTagliandoFidelity.Size = New System.Drawing.Size(108, 17)
        Me._chkStampaTagliandoFidelity.TabIndex = 70
        Me._chkStampaTagliandoFidelity.Text = "Stampa tagliando"
        Me._chkStampaTagliandoFidelity.UseVisualStyleBackColor = True
        '_txtResiduoRossaFidelity
        Me._txtResiduoRossaFidelity.BackColor = System.Drawing.Color.White
        Me._txtResiduoRossaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtResiduoRossaFidelity.Location = New System.Drawing.Point(324, 114)
        Me._txtResiduoRossaFidelity.MaxLength = 11
        Me._txtResiduoRossaFidelity.Name = "_txtResiduoRossaFidelity"
        Me._txtResiduoRossaFidelity.ReadOnly = True
        Me._txtResiduoRossaFidelity.Size = New System.Drawing.Size(100, 20)
        Me._txtResiduoRossaFidelity.TabIndex = 69
        Me._txtResiduoRossaFidelity.Text = "0"
        Me._txtResiduoRossaFidelity.Visible = False
        '_txtFidoFidelity
        Me._txtFidoFidelity.BackColor = System.Drawing.Color.White
        Me._txtFidoFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtFidoFidelity.Location = New System.Drawing.Point(219, 114)
        Me._txtFidoFidelity.MaxLength = 11
        Me._txtFidoFidelity.Name = "_txtFidoFidelity"
        Me._txtFidoFidelity.Size = New System.Drawing.Size(100, 20)
        Me._txtFidoFidelity.TabIndex = 67
        Me._txtFidoFidelity.Text = "0"
        Me._txtFidoFidelity.Visible = False
        '_bnImmagineFidelity
        Me._bnImmagineFidelity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnImmagineFidelity.ForeColor = System.Drawing.Color.White
        Me._bnImmagineFidelity.Location = New System.Drawing.Point(364, 154)
        Me._bnImmagineFidelity.Name = "_bnImmagineFidelity"
        Me._bnImmagineFidelity.Size = New System.Drawing.Size(43, 24)
        Me._bnImmagineFidelity.TabIndex = 65
        Me._bnImmagineFidelity.Text = "..."
        '_txtImmagineFidelity
        Me._txtImmagineFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtImmagineFidelity.Location = New System.Drawing.Point(14, 157)
        Me._txtImmagineFidelity.MaxLength = 250
        Me._txtImmagineFidelity.Name = "_txtImmagineFidelity"
        Me._txtImmagineFidelity.Size = New System.Drawing.Size(338, 20)
        Me._txtImmagineFidelity.TabIndex = 64
        '_lblImmagineFidelity
        Me._lblImmagineFidelity.ForeColor = System.Drawing.Color.White
        Me._lblImmagineFidelity.Location = New System.Drawing.Point(12, 140)
        Me._lblImmagineFidelity.Name = "_lblImmagineFidelity"
        Me._lblImmagineFidelity.Size = New System.Drawing.Size(135, 20)
        Me._lblImmagineFidelity.TabIndex = 63
        Me._lblImmagineFidelity.Text = "Immagine sfondo"
        '_cmbUnitaMisuraFidelity
        Me._cmbUnitaMisuraFidelity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUnitaMisuraFidelity.FormattingEnabled = True
        Me._cmbUnitaMisuraFidelity.Location = New System.Drawing.Point(184, 33)
        Me._cmbUnitaMisuraFidelity.Name = "_cmbUnitaMisuraFidelity"
        Me._cmbUnitaMisuraFidelity.Size = New System.Drawing.Size(76, 21)
        Me._cmbUnitaMisuraFidelity.TabIndex = 57
        '_txtPuntiFidelity
        Me._txtPuntiFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtPuntiFidelity.Location = New System.Drawing.Point(115, 77)
        Me._txtPuntiFidelity.MaxLength = 11
        Me._txtPuntiFidelity.Name = "_txtPuntiFidelity"
        Me._txtPuntiFidelity.Size = New System.Drawing.Size(75, 20)
        Me._txtPuntiFidelity.TabIndex = 54
        Me._txtPuntiFidelity.Text = "0"
        '_lblUguale
        Me._lblUguale.ForeColor = System.Drawing.Color.White
        Me._lblUguale.Location = New System.Drawing.Point(94, 80)
        Me._lblUguale.Name = "_lblUguale"
        Me._lblUguale.Size = New System.Drawing.Size(15, 20)
        Me._lblUguale.TabIndex = 56
        Me._lblUguale.Text = "="
        '_lblPuntiFidelity
        Me._lblPuntiFidelity.ForeColor = System.Drawing.Color.White
        Me._lblPuntiFidelity.Location = New System.Drawing.Point(112, 60)
        Me._lblPuntiFidelity.Name = "_lblPuntiFidelity"
        Me._lblPuntiFidelity.Size = New System.Drawing.Size(78, 20)
        Me._lblPuntiFidelity.TabIndex = 55
        Me._lblPuntiFidelity.Text = "Punti"
        '_txtImportoCorrenteFidelity
        Me._txtImportoCorrenteFidelity.BackColor = System.Drawing.Color.White
        Me._txtImportoCorrenteFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtImportoCorrenteFidelity.Location = New System.Drawing.Point(15, 114)
        Me._txtImportoCorrenteFidelity.MaxLength = 11
        Me._txtImportoCorrenteFidelity.Name = "_txtImportoCorrenteFidelity"
        Me._txtImportoCorrenteFidelity.Size = New System.Drawing.Size(200, 20)
        Me._txtImportoCorrenteFidelity.TabIndex = 49
        Me._txtImportoCorrenteFidelity.Text = "0"
        '_lblImportoCorrenteFidelity
        Me._lblImportoCorrenteFidelity.ForeColor = System.Drawing.Color.White
        Me._lblImportoCorrenteFidelity.Location = New System.Drawing.Point(12, 100)
        Me._lblImportoCorrenteFidelity.Name = "_lblImportoCorrenteFidelity"
        Me._lblImportoCorrenteFidelity.Size = New System.Drawing.Size(135, 20)
        Me._lblImportoCorrenteFidelity.TabIndex = 48
        Me._lblImportoCorrenteFidelity.Text = "Importo corrente"
        '_cmbTipologiaFidelity
        Me._cmbTipologiaFidelity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipologiaFidelity.FormattingEnabled = True
        Me._cmbTipologiaFidelity.Location = New System.Drawing.Point(14, 34)
        Me._cmbTipologiaFidelity.Name = "_cmbTipologiaFidelity"
        Me._cmbTipologiaFidelity.Size = New System.Drawing.Size(161, 21)
        Me._cmbTipologiaFidelity.TabIndex = 45
        '_lblTipologiaFidelity
        Me._lblTipologiaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaFidelity.Location = New System.Drawing.Point(12, 16)
        Me._lblTipologiaFidelity.Name = "_lblTipologiaFidelity"
        Me._lblTipologiaFidelity.Size = New System.Drawing.Size(135, 20)
        Me._lblTipologiaFidelity.TabIndex = 44
        Me._lblTipologiaFidelity.Text = "Tipologia"
        '_txtEuroFidelity
        Me._txtEuroFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtEuroFidelity.Location = New System.Drawing.Point(15, 77)
        Me._txtEuroFidelity.MaxLength = 11
        Me._txtEuroFidelity.Name = "_txtEuroFidelity"
        Me._txtEuroFidelity.Size = New System.Drawing.Size(75, 20)
        Me._txtEuroFidelity.TabIndex = 43
        Me._txtEuroFidelity.Text = "0"
        '_lblEuroFidelity
        Me._lblEuroFidelity.ForeColor = System.Drawing.Color.White
        Me._lblEuroFidelity.Location = New System.Drawing.Point(11, 60)
        Me._lblEuroFidelity.Name = "_lblEuroFidelity"
        Me._lblEuroFidelity.Size = New System.Drawing.Size(95, 20)
        Me._lblEuroFidelity.TabIndex = 42
        Me._lblEuroFidelity.Text = "Euro"
        '_lblUnitaMisuraFidelity
        Me._lblUnitaMisuraFidelity.ForeColor = System.Drawing.Color.White
        Me._lblUnitaMisuraFidelity.Location = New System.Drawing.Point(181, 16)
        Me._lblUnitaMisuraFidelity.Name = "_lblUnitaMisuraFidelity"
        Me._lblUnitaMisuraFidelity.Size = New System.Drawing.Size(83, 20)
        Me._lblUnitaMisuraFidelity.TabIndex = 58
        Me._lblUnitaMisuraFidelity.Text = "Unità di misura"
        '_lblFidoMassimoFidelity
        Me._lblFidoMassimoFidelity.ForeColor = System.Drawing.Color.White
        Me._lblFidoMassimoFidelity.Location = New System.Drawing.Point(219, 100)
        Me._lblFidoMassimoFidelity.Name = "_lblFidoMassimoFidelity"
        Me._lblFidoMassimoFidelity.Size = New System.Drawing.Size(99, 20)
        Me._lblFidoMassimoFidelity.TabIndex = 66
        Me._lblFidoMassimoFidelity.Text = "Fido massimo"
        Me._lblFidoMassimoFidelity.Visible = False
        '_lblResiduoRossaFidelity
        Me._lblResiduoRossaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblResiduoRossaFidelity.Location = New System.Drawing.Point(324, 100)
        Me._lblResiduoRossaFidelity.Name = "_lblResiduoRossaFidelity"
        Me._lblResiduoRossaFidelity.Size = New System.Drawing.Size(99, 20)
        Me._lblResiduoRossaFidelity.TabIndex = 68
        Me._lblResiduoRossaFidelity.Text = "Residuo"
        Me._lblResiduoRossaFidelity.Visible = False
        '_grbMovimenti
        Me._grbMovimenti.Controls.Add(Me._ctrlTastierinoFidelity)
        Me._grbMovimenti.Controls.Add(Me._txtRicaricaFidelity)
        Me._grbMovimenti.Controls.Add(Me._bnScarica)
        Me._grbMovimenti.Controls.Add(Me._bnCarica)
        Me._grbMovimenti.ForeColor = System.Drawing.Color.White
        Me._grbMovimenti.Location = New System.Drawing.Point(464, 3)
        Me._grbMovimenti.Name = "_grbMovimenti"
        Me._grbMovimenti.Size = New System.Drawing.Size(254, 260)
        Me._grbMovimenti.TabIndex = 48
        Me._grbMovimenti.TabStop = False
        Me._grbMovimenti.Text = "Movimenti"
        '_ctrlTastierinoFidelity
        Me._ctrlTastierinoFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ctrlTastierinoFidelity.Location = New System.Drawing.Point(23, 48)
        Me._ctrlTastierinoFidelity.Name = "_ctrlTastierinoFidelity"
        Me._ctrlTastierinoFidelity.Size = New System.Drawing.Size(203, 202)
        Me._ctrlTastierinoFidelity.TabIndex = 72
        Me._ctrlTastierinoFidelity.Valore = CType(Nothing, System.Windows.Forms.TextBox)
        '_txtRicaricaFidelity
        Me._txtRicaricaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtRicaricaFidelity.Location = New System.Drawing.Point(25, 19)
        Me._txtRicaricaFidelity.MaxLength = 11
        Me._txtRicaricaFidelity.Name = "_txtRicaricaFidelity"
        Me._txtRicaricaFidelity.Size = New System.Drawing.Size(101, 20)
        Me._txtRicaricaFidelity.TabIndex = 45
        Me._txtRicaricaFidelity.Text = "0"
        '_bnScarica
        Me._bnScarica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnScarica.ForeColor = System.Drawing.Color.White
        Me._bnScarica.Location = New System.Drawing.Point(132, 17)
        Me._bnScarica.Name = "_bnScarica"
        Me._bnScarica.Size = New System.Drawing.Size(94, 25)
        Me._bnScarica.TabIndex = 71
        Me._bnScarica.Text = "Scarica"
        Me._bnScarica.UseVisualStyleBackColor = False
        Me._bnScarica.Visible = False
        '_bnCarica
        Me._bnCarica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCarica.Location = New System.Drawing.Point(132, 17)
        Me._bnCarica.Name = "_bnCarica"
        Me._bnCarica.Size = New System.Drawing.Size(94, 25)
        Me._bnCarica.TabIndex = 46
        Me._bnCarica.Text = "Carica"
        Me._bnCarica.UseVisualStyleBackColor = False
        '_bnRicerca
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 551)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 75
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '_bnInserisce
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 551)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 74
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '_bnElimina
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 551)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 76
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '_bnAnnulla
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(683, 551)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 77
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '_OpenFile
        Me._OpenFile.RestoreDirectory = True
        Me._OpenFile.Title = "Seleziona"
        '_btnAzzeraFidelity
        Me._btnAzzeraFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAzzeraFidelity.ForeColor = System.Drawing.Color.White
        Me._btnAzzeraFidelity.Location = New System.Drawing.Point(246, 551)
        Me._btnAzzeraFidelity.Name = "_btnAzzeraFidelity"
        Me._btnAzzeraFidelity.Size = New System.Drawing.Size(333, 32)
        Me._btnAzzeraFidelity.TabIndex = 79
        Me._btnAzzeraFidelity.Text = "Azzera Fidelity Scalare Plus"
        Me._btnAzzeraFidelity.UseVisualStyleBackColor = False
        '_btnKeyboard
        Me._btnKeyboard.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnKeyboard.ForeColor = System.Drawing.Color.White
        Me._btnKeyboard.Location = New System.Drawing.Point(595, 551)
        Me._btnKeyboard.Name = "_btnKeyboard"
        Me._btnKeyboard.Size = New System.Drawing.Size(72, 32)
        Me._btnKeyboard.TabIndex = 80
        Me._btnKeyboard.Text = "Keyb..."
        Me._btnKeyboard.UseVisualStyleBackColor = False
        'A041_Clienti
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(768, 596)
        Me.Controls.Add(Me._btnKeyboard)
        Me.Controls.Add(Me._btnAzzeraFidelity)
        Me.Controls.Add(Me._tabClienti)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tabClienti.ResumeLayout(False)
        Me._tbpAnagrafica.ResumeLayout(False)
        Me._gbOrdine.ResumeLayout(False)
        Me._gbOrdine.PerformLayout()
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbDatiBanca.ResumeLayout(False)
        Me._gbDatiBanca.PerformLayout()
        Me._gbSconti.ResumeLayout(False)
        Me._gbSconti.PerformLayout()
        Me._gbDatiFisc.ResumeLayout(False)
        Me._gbDatiFisc.PerformLayout()
        Me._gbRecapiti.ResumeLayout(False)
        Me._gbRecapiti.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me._tbpAnnotazioni.ResumeLayout(False)
        Me._grbNote.ResumeLayout(False)
        Me._grbNote.PerformLayout()
        Me._tbpFidelity.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me._dgv_categorieEscluse, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbPeriodoValiditaFidelity.ResumeLayout(False)
        Me._grbPremi.ResumeLayout(False)
        Me._grbPremi.PerformLayout()
        Me._grbCodici.ResumeLayout(False)
        Me._grbCodici.PerformLayout()
        Me._grbFidelity.ResumeLayout(False)
        Me._grbFidelity.PerformLayout()
        CType(Me._pcbLogoCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbMovimenti.ResumeLayout(False)
        Me._grbMovimenti.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
