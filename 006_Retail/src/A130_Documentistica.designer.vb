Partial Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        _txt_note = New System.Windows.Forms.TextBox()
        _bnEsci = New System.Windows.Forms.Button()
        _bnRicerca = New System.Windows.Forms.Button()
        _bnAnnulla = New System.Windows.Forms.Button()
        _bnRegistra = New System.Windows.Forms.Button()
        _gbAnaVettore = New System.Windows.Forms.GroupBox()
        _cmbDenVettori = New System.Windows.Forms.ComboBox()
        _txtTariffaVettore = New System.Windows.Forms.TextBox()
        _lblTariffaVettore = New System.Windows.Forms.Label()
        _lblDenVettore = New System.Windows.Forms.Label()
        _txtCodVettore = New System.Windows.Forms.TextBox()
        _lblCodVettore = New System.Windows.Forms.Label()
        _gbCoordinatePagamento = New System.Windows.Forms.GroupBox()
        _cmbBanca = New System.Windows.Forms.ComboBox()
        _txtIban = New System.Windows.Forms.TextBox()
        _lblIban = New System.Windows.Forms.Label()
        _cmbDenPagamento = New System.Windows.Forms.ComboBox()
        _lblBanca = New System.Windows.Forms.Label()
        _lblDenominazionePagamento = New System.Windows.Forms.Label()
        _txtCodPagamento = New System.Windows.Forms.TextBox()
        _lblCodicePagamento = New System.Windows.Forms.Label()
        _gbAnaCliente = New System.Windows.Forms.GroupBox()
        _txtComune = New System.Windows.Forms.TextBox()
        _txtVariazione = New System.Windows.Forms.TextBox()
        _lblVariazione = New System.Windows.Forms.Label()
        _txtCap = New System.Windows.Forms.TextBox()
        _lblCap = New System.Windows.Forms.Label()
        _txtProvincia = New System.Windows.Forms.TextBox()
        _lblProvincia = New System.Windows.Forms.Label()
        _txtCodFiscale = New System.Windows.Forms.TextBox()
        _lblCodFiscale = New System.Windows.Forms.Label()
        _txtIva = New System.Windows.Forms.TextBox()
        _lblIva = New System.Windows.Forms.Label()
        _lblComune = New System.Windows.Forms.Label()
        _txtVia = New System.Windows.Forms.TextBox()
        _lblVia = New System.Windows.Forms.Label()
        _txtDenominazione = New System.Windows.Forms.TextBox()
        _lblDenominazione = New System.Windows.Forms.Label()
        _txtCodCliente = New System.Windows.Forms.TextBox()
        _lblCodice = New System.Windows.Forms.Label()
        _gbTipoDocumento = New System.Windows.Forms.GroupBox()
        _rbRica42 = New System.Windows.Forms.RadioButton()
        _rbFattA42 = New System.Windows.Forms.RadioButton()
        _rbAttestatoVendita = New System.Windows.Forms.RadioButton()
        _rbFattImmediata = New System.Windows.Forms.RadioButton()
        _rbNonRiscosso = New System.Windows.Forms.RadioButton()
        _rbCarteValori = New System.Windows.Forms.RadioButton()
        _rbPatentino = New System.Windows.Forms.RadioButton()
        _rbRicevuta = New System.Windows.Forms.RadioButton()
        _rbFattura = New System.Windows.Forms.RadioButton()
        _rbDDT = New System.Windows.Forms.RadioButton()
        _lblTitoloForm = New System.Windows.Forms.Label()
        _gbAnaDocumento = New System.Windows.Forms.GroupBox()
        _txt_destinazione = New System.Windows.Forms.TextBox()
        _dtpDataDoc = New System.Windows.Forms.DateTimePicker()
        _lbl_destinazione = New System.Windows.Forms.Label()
        _lblDataDoc = New System.Windows.Forms.Label()
        _lblNumeroDoc = New System.Windows.Forms.Label()
        _txtNumeroDoc = New System.Windows.Forms.TextBox()
        _lblNOTE = New System.Windows.Forms.Label()
        _gbAnaVettore.SuspendLayout()
        _gbCoordinatePagamento.SuspendLayout()
        _gbAnaCliente.SuspendLayout()
        _gbTipoDocumento.SuspendLayout()
        _gbAnaDocumento.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txt_note
        '
        _txt_note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txt_note.Location = New System.Drawing.Point(19, 536)
        _txt_note.Name = "_txt_note"
        _txt_note.Size = New System.Drawing.Size(803, 20)
        _txt_note.TabIndex = 16
        '
        '_bnEsci
        '
        _bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _bnEsci.Enabled = False
        _bnEsci.ForeColor = System.Drawing.Color.White
        _bnEsci.Location = New System.Drawing.Point(760, 566)
        _bnEsci.Name = "_bnEsci"
        _bnEsci.Size = New System.Drawing.Size(72, 32)
        _bnEsci.TabIndex = 62
        _bnEsci.Text = "Annulla"
        _bnEsci.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        _bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _bnRicerca.Enabled = False
        _bnRicerca.ForeColor = System.Drawing.Color.White
        _bnRicerca.Location = New System.Drawing.Point(85, 566)
        _bnRicerca.Name = "_bnRicerca"
        _bnRicerca.Size = New System.Drawing.Size(72, 32)
        _bnRicerca.TabIndex = 61
        _bnRicerca.Text = "Ricerca"
        _bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        _bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _bnAnnulla.Enabled = False
        _bnAnnulla.ForeColor = System.Drawing.Color.White
        _bnAnnulla.Location = New System.Drawing.Point(727, 566)
        _bnAnnulla.Name = "_bnAnnulla"
        _bnAnnulla.Size = New System.Drawing.Size(105, 32)
        _bnAnnulla.TabIndex = 60
        _bnAnnulla.Text = "Torna in vendita"
        _bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        _bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _bnRegistra.Enabled = False
        _bnRegistra.ForeColor = System.Drawing.Color.White
        _bnRegistra.Location = New System.Drawing.Point(7, 566)
        _bnRegistra.Name = "_bnRegistra"
        _bnRegistra.Size = New System.Drawing.Size(72, 32)
        _bnRegistra.TabIndex = 59
        _bnRegistra.Text = "Registra"
        _bnRegistra.UseVisualStyleBackColor = False
        '
        '_gbAnaVettore
        '
        _gbAnaVettore.Controls.Add(_cmbDenVettori)
        _gbAnaVettore.Controls.Add(_txtTariffaVettore)
        _gbAnaVettore.Controls.Add(_lblTariffaVettore)
        _gbAnaVettore.Controls.Add(_lblDenVettore)
        _gbAnaVettore.Controls.Add(_txtCodVettore)
        _gbAnaVettore.Controls.Add(_lblCodVettore)
        _gbAnaVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _gbAnaVettore.ForeColor = System.Drawing.Color.White
        _gbAnaVettore.Location = New System.Drawing.Point(7, 429)
        _gbAnaVettore.Name = "_gbAnaVettore"
        _gbAnaVettore.Size = New System.Drawing.Size(825, 77)
        _gbAnaVettore.TabIndex = 58
        _gbAnaVettore.TabStop = False
        _gbAnaVettore.Text = "Anagrafica vettore: "
        '
        '_cmbDenVettori
        '
        _cmbDenVettori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        _cmbDenVettori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _cmbDenVettori.FormattingEnabled = True
        _cmbDenVettori.Location = New System.Drawing.Point(124, 45)
        _cmbDenVettori.Name = "_cmbDenVettori"
        _cmbDenVettori.Size = New System.Drawing.Size(511, 21)
        _cmbDenVettori.TabIndex = 49
        '
        '_txtTariffaVettore
        '
        _txtTariffaVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtTariffaVettore.ForeColor = System.Drawing.SystemColors.ControlText
        _txtTariffaVettore.Location = New System.Drawing.Point(643, 45)
        _txtTariffaVettore.Name = "_txtTariffaVettore"
        _txtTariffaVettore.Size = New System.Drawing.Size(100, 20)
        _txtTariffaVettore.TabIndex = 48
        '
        '_lblTariffaVettore
        '
        _lblTariffaVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTariffaVettore.Location = New System.Drawing.Point(641, 28)
        _lblTariffaVettore.Name = "_lblTariffaVettore"
        _lblTariffaVettore.Size = New System.Drawing.Size(100, 20)
        _lblTariffaVettore.TabIndex = 47
        _lblTariffaVettore.Text = "Tariffa Vettore"
        '
        '_lblDenVettore
        '
        _lblDenVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblDenVettore.Location = New System.Drawing.Point(122, 28)
        _lblDenVettore.Name = "_lblDenVettore"
        _lblDenVettore.Size = New System.Drawing.Size(150, 20)
        _lblDenVettore.TabIndex = 45
        _lblDenVettore.Text = "Denominazione"
        '
        '_txtCodVettore
        '
        _txtCodVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtCodVettore.ForeColor = System.Drawing.SystemColors.ControlText
        _txtCodVettore.Location = New System.Drawing.Point(12, 45)
        _txtCodVettore.Name = "_txtCodVettore"
        _txtCodVettore.Size = New System.Drawing.Size(98, 20)
        _txtCodVettore.TabIndex = 44
        '
        '_lblCodVettore
        '
        _lblCodVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblCodVettore.Location = New System.Drawing.Point(10, 28)
        _lblCodVettore.Name = "_lblCodVettore"
        _lblCodVettore.RightToLeft = System.Windows.Forms.RightToLeft.No
        _lblCodVettore.Size = New System.Drawing.Size(100, 20)
        _lblCodVettore.TabIndex = 43
        _lblCodVettore.Text = "Codice"
        '
        '_gbCoordinatePagamento
        '
        _gbCoordinatePagamento.Controls.Add(_cmbBanca)
        _gbCoordinatePagamento.Controls.Add(_txtIban)
        _gbCoordinatePagamento.Controls.Add(_lblIban)
        _gbCoordinatePagamento.Controls.Add(_cmbDenPagamento)
        _gbCoordinatePagamento.Controls.Add(_lblBanca)
        _gbCoordinatePagamento.Controls.Add(_lblDenominazionePagamento)
        _gbCoordinatePagamento.Controls.Add(_txtCodPagamento)
        _gbCoordinatePagamento.Controls.Add(_lblCodicePagamento)
        _gbCoordinatePagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _gbCoordinatePagamento.ForeColor = System.Drawing.Color.White
        _gbCoordinatePagamento.Location = New System.Drawing.Point(7, 340)
        _gbCoordinatePagamento.Name = "_gbCoordinatePagamento"
        _gbCoordinatePagamento.Size = New System.Drawing.Size(825, 83)
        _gbCoordinatePagamento.TabIndex = 57
        _gbCoordinatePagamento.TabStop = False
        _gbCoordinatePagamento.Text = "Coordinate pagamento: "
        '
        '_cmbBanca
        '
        _cmbBanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        _cmbBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _cmbBanca.ForeColor = System.Drawing.Color.Black
        _cmbBanca.FormattingEnabled = True
        _cmbBanca.Location = New System.Drawing.Point(362, 45)
        _cmbBanca.Name = "_cmbBanca"
        _cmbBanca.Size = New System.Drawing.Size(273, 21)
        _cmbBanca.TabIndex = 42
        '
        '_txtIban
        '
        _txtIban.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtIban.ForeColor = System.Drawing.Color.Black
        _txtIban.Location = New System.Drawing.Point(642, 45)
        _txtIban.MaxLength = 27
        _txtIban.Name = "_txtIban"
        _txtIban.Size = New System.Drawing.Size(173, 20)
        _txtIban.TabIndex = 41
        '
        '_lblIban
        '
        _lblIban.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblIban.ForeColor = System.Drawing.Color.White
        _lblIban.Location = New System.Drawing.Point(640, 28)
        _lblIban.Name = "_lblIban"
        _lblIban.Size = New System.Drawing.Size(100, 20)
        _lblIban.TabIndex = 40
        _lblIban.Text = "IBAN"
        '
        '_cmbDenPagamento
        '
        _cmbDenPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        _cmbDenPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _cmbDenPagamento.ForeColor = System.Drawing.Color.Black
        _cmbDenPagamento.FormattingEnabled = True
        _cmbDenPagamento.Location = New System.Drawing.Point(122, 45)
        _cmbDenPagamento.Name = "_cmbDenPagamento"
        _cmbDenPagamento.Size = New System.Drawing.Size(234, 21)
        _cmbDenPagamento.TabIndex = 37
        '
        '_lblBanca
        '
        _lblBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblBanca.ForeColor = System.Drawing.Color.White
        _lblBanca.Location = New System.Drawing.Point(360, 28)
        _lblBanca.Name = "_lblBanca"
        _lblBanca.Size = New System.Drawing.Size(100, 20)
        _lblBanca.TabIndex = 38
        _lblBanca.Text = "Banca"
        '
        '_lblDenominazionePagamento
        '
        _lblDenominazionePagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblDenominazionePagamento.ForeColor = System.Drawing.Color.White
        _lblDenominazionePagamento.Location = New System.Drawing.Point(120, 28)
        _lblDenominazionePagamento.Name = "_lblDenominazionePagamento"
        _lblDenominazionePagamento.Size = New System.Drawing.Size(150, 20)
        _lblDenominazionePagamento.TabIndex = 36
        _lblDenominazionePagamento.Text = "Denominazione"
        '
        '_txtCodPagamento
        '
        _txtCodPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtCodPagamento.ForeColor = System.Drawing.Color.Black
        _txtCodPagamento.Location = New System.Drawing.Point(10, 45)
        _txtCodPagamento.Name = "_txtCodPagamento"
        _txtCodPagamento.Size = New System.Drawing.Size(100, 20)
        _txtCodPagamento.TabIndex = 35
        '
        '_lblCodicePagamento
        '
        _lblCodicePagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblCodicePagamento.ForeColor = System.Drawing.Color.White
        _lblCodicePagamento.Location = New System.Drawing.Point(8, 28)
        _lblCodicePagamento.Name = "_lblCodicePagamento"
        _lblCodicePagamento.Size = New System.Drawing.Size(100, 20)
        _lblCodicePagamento.TabIndex = 34
        _lblCodicePagamento.Text = "Codice pagamento"
        '
        '_gbAnaCliente
        '
        _gbAnaCliente.Controls.Add(_txtComune)
        _gbAnaCliente.Controls.Add(_txtVariazione)
        _gbAnaCliente.Controls.Add(_lblVariazione)
        _gbAnaCliente.Controls.Add(_txtCap)
        _gbAnaCliente.Controls.Add(_lblCap)
        _gbAnaCliente.Controls.Add(_txtProvincia)
        _gbAnaCliente.Controls.Add(_lblProvincia)
        _gbAnaCliente.Controls.Add(_txtCodFiscale)
        _gbAnaCliente.Controls.Add(_lblCodFiscale)
        _gbAnaCliente.Controls.Add(_txtIva)
        _gbAnaCliente.Controls.Add(_lblIva)
        _gbAnaCliente.Controls.Add(_lblComune)
        _gbAnaCliente.Controls.Add(_txtVia)
        _gbAnaCliente.Controls.Add(_lblVia)
        _gbAnaCliente.Controls.Add(_txtDenominazione)
        _gbAnaCliente.Controls.Add(_lblDenominazione)
        _gbAnaCliente.Controls.Add(_txtCodCliente)
        _gbAnaCliente.Controls.Add(_lblCodice)
        _gbAnaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _gbAnaCliente.ForeColor = System.Drawing.Color.White
        _gbAnaCliente.Location = New System.Drawing.Point(7, 199)
        _gbAnaCliente.Name = "_gbAnaCliente"
        _gbAnaCliente.Size = New System.Drawing.Size(825, 135)
        _gbAnaCliente.TabIndex = 56
        _gbAnaCliente.TabStop = False
        _gbAnaCliente.Text = "Anagrafica cliente: "
        '
        '_txtComune
        '
        _txtComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtComune.Location = New System.Drawing.Point(268, 92)
        _txtComune.Name = "_txtComune"
        _txtComune.Size = New System.Drawing.Size(194, 20)
        _txtComune.TabIndex = 33
        '
        '_txtVariazione
        '
        _txtVariazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtVariazione.ForeColor = System.Drawing.Color.Black
        _txtVariazione.Location = New System.Drawing.Point(714, 91)
        _txtVariazione.MaxLength = 16
        _txtVariazione.Name = "_txtVariazione"
        _txtVariazione.Size = New System.Drawing.Size(98, 20)
        _txtVariazione.TabIndex = 32
        '
        '_lblVariazione
        '
        _lblVariazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblVariazione.ForeColor = System.Drawing.Color.White
        _lblVariazione.Location = New System.Drawing.Point(712, 74)
        _lblVariazione.Name = "_lblVariazione"
        _lblVariazione.Size = New System.Drawing.Size(110, 20)
        _lblVariazione.TabIndex = 31
        _lblVariazione.Text = "Variazione applicata"
        '
        '_txtCap
        '
        _txtCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtCap.Location = New System.Drawing.Point(608, 91)
        _txtCap.Name = "_txtCap"
        _txtCap.Size = New System.Drawing.Size(100, 20)
        _txtCap.TabIndex = 30
        '
        '_lblCap
        '
        _lblCap.AutoSize = True
        _lblCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblCap.Location = New System.Drawing.Point(605, 74)
        _lblCap.Name = "_lblCap"
        _lblCap.Size = New System.Drawing.Size(37, 13)
        _lblCap.TabIndex = 29
        _lblCap.Text = "C.A.P."
        '
        '_txtProvincia
        '
        _txtProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtProvincia.Location = New System.Drawing.Point(472, 91)
        _txtProvincia.Name = "_txtProvincia"
        _txtProvincia.Size = New System.Drawing.Size(128, 20)
        _txtProvincia.TabIndex = 28
        '
        '_lblProvincia
        '
        _lblProvincia.AutoSize = True
        _lblProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblProvincia.Location = New System.Drawing.Point(469, 74)
        _lblProvincia.Name = "_lblProvincia"
        _lblProvincia.Size = New System.Drawing.Size(51, 13)
        _lblProvincia.TabIndex = 27
        _lblProvincia.Text = "Provincia"
        '
        '_txtCodFiscale
        '
        _txtCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtCodFiscale.ForeColor = System.Drawing.Color.Black
        _txtCodFiscale.Location = New System.Drawing.Point(641, 43)
        _txtCodFiscale.MaxLength = 16
        _txtCodFiscale.Name = "_txtCodFiscale"
        _txtCodFiscale.Size = New System.Drawing.Size(173, 20)
        _txtCodFiscale.TabIndex = 22
        '
        '_lblCodFiscale
        '
        _lblCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblCodFiscale.ForeColor = System.Drawing.Color.White
        _lblCodFiscale.Location = New System.Drawing.Point(639, 26)
        _lblCodFiscale.Name = "_lblCodFiscale"
        _lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        _lblCodFiscale.TabIndex = 21
        _lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        _txtIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtIva.ForeColor = System.Drawing.Color.Black
        _txtIva.ImeMode = System.Windows.Forms.ImeMode.NoControl
        _txtIva.Location = New System.Drawing.Point(468, 43)
        _txtIva.MaxLength = 11
        _txtIva.Name = "_txtIva"
        _txtIva.Size = New System.Drawing.Size(167, 20)
        _txtIva.TabIndex = 20
        '
        '_lblIva
        '
        _lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblIva.ForeColor = System.Drawing.Color.White
        _lblIva.Location = New System.Drawing.Point(466, 26)
        _lblIva.Name = "_lblIva"
        _lblIva.Size = New System.Drawing.Size(100, 20)
        _lblIva.TabIndex = 19
        _lblIva.Text = "Partita IVA"
        '
        '_lblComune
        '
        _lblComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblComune.ForeColor = System.Drawing.Color.White
        _lblComune.Location = New System.Drawing.Point(265, 74)
        _lblComune.Name = "_lblComune"
        _lblComune.Size = New System.Drawing.Size(91, 20)
        _lblComune.TabIndex = 25
        _lblComune.Text = "Comune"
        '
        '_txtVia
        '
        _txtVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtVia.ForeColor = System.Drawing.Color.Black
        _txtVia.Location = New System.Drawing.Point(11, 92)
        _txtVia.MaxLength = 50
        _txtVia.Name = "_txtVia"
        _txtVia.Size = New System.Drawing.Size(250, 20)
        _txtVia.TabIndex = 24
        '
        '_lblVia
        '
        _lblVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblVia.ForeColor = System.Drawing.Color.White
        _lblVia.Location = New System.Drawing.Point(8, 74)
        _lblVia.Name = "_lblVia"
        _lblVia.Size = New System.Drawing.Size(100, 20)
        _lblVia.TabIndex = 23
        _lblVia.Text = "Via"
        '
        '_txtDenominazione
        '
        _txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtDenominazione.Location = New System.Drawing.Point(117, 43)
        _txtDenominazione.MaxLength = 100
        _txtDenominazione.Name = "_txtDenominazione"
        _txtDenominazione.Size = New System.Drawing.Size(345, 20)
        _txtDenominazione.TabIndex = 18
        '
        '_lblDenominazione
        '
        _lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblDenominazione.ForeColor = System.Drawing.Color.White
        _lblDenominazione.Location = New System.Drawing.Point(115, 26)
        _lblDenominazione.Name = "_lblDenominazione"
        _lblDenominazione.Size = New System.Drawing.Size(150, 20)
        _lblDenominazione.TabIndex = 17
        _lblDenominazione.Text = "Denominazione"
        '
        '_txtCodCliente
        '
        _txtCodCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtCodCliente.Location = New System.Drawing.Point(11, 43)
        _txtCodCliente.Name = "_txtCodCliente"
        _txtCodCliente.Size = New System.Drawing.Size(100, 20)
        _txtCodCliente.TabIndex = 16
        '
        '_lblCodice
        '
        _lblCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblCodice.ForeColor = System.Drawing.Color.White
        _lblCodice.Location = New System.Drawing.Point(8, 26)
        _lblCodice.Name = "_lblCodice"
        _lblCodice.Size = New System.Drawing.Size(100, 20)
        _lblCodice.TabIndex = 15
        _lblCodice.Text = "Codice"
        '
        '_gbTipoDocumento
        '
        _gbTipoDocumento.Controls.Add(_rbRica42)
        _gbTipoDocumento.Controls.Add(_rbFattA42)
        _gbTipoDocumento.Controls.Add(_rbAttestatoVendita)
        _gbTipoDocumento.Controls.Add(_rbFattImmediata)
        _gbTipoDocumento.Controls.Add(_rbNonRiscosso)
        _gbTipoDocumento.Controls.Add(_rbCarteValori)
        _gbTipoDocumento.Controls.Add(_rbPatentino)
        _gbTipoDocumento.Controls.Add(_rbRicevuta)
        _gbTipoDocumento.Controls.Add(_rbFattura)
        _gbTipoDocumento.Controls.Add(_rbDDT)
        _gbTipoDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _gbTipoDocumento.ForeColor = System.Drawing.Color.White
        _gbTipoDocumento.Location = New System.Drawing.Point(7, 34)
        _gbTipoDocumento.Name = "_gbTipoDocumento"
        _gbTipoDocumento.Size = New System.Drawing.Size(825, 95)
        _gbTipoDocumento.TabIndex = 55
        _gbTipoDocumento.TabStop = False
        _gbTipoDocumento.Text = "TIPO: "
        '
        '_rbRica42
        '
        _rbRica42.Appearance = System.Windows.Forms.Appearance.Button
        _rbRica42.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbRica42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbRica42.ForeColor = System.Drawing.Color.Blue
        _rbRica42.Location = New System.Drawing.Point(664, 53)
        _rbRica42.Name = "_rbRica42"
        _rbRica42.Size = New System.Drawing.Size(148, 28)
        _rbRica42.TabIndex = 12
        _rbRica42.Text = "Ricevuta A4 Doppia"
        _rbRica42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbRica42.UseVisualStyleBackColor = False
        '
        '_rbFattA42
        '
        _rbFattA42.Appearance = System.Windows.Forms.Appearance.Button
        _rbFattA42.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbFattA42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbFattA42.ForeColor = System.Drawing.Color.Blue
        _rbFattA42.Location = New System.Drawing.Point(664, 22)
        _rbFattA42.Name = "_rbFattA42"
        _rbFattA42.Size = New System.Drawing.Size(148, 28)
        _rbFattA42.TabIndex = 11
        _rbFattA42.Text = "Fattura A4 Doppia"
        _rbFattA42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbFattA42.UseVisualStyleBackColor = False
        '
        '_rbAttestatoVendita
        '
        _rbAttestatoVendita.Appearance = System.Windows.Forms.Appearance.Button
        _rbAttestatoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbAttestatoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbAttestatoVendita.ForeColor = System.Drawing.Color.Blue
        _rbAttestatoVendita.Location = New System.Drawing.Point(481, 53)
        _rbAttestatoVendita.Name = "_rbAttestatoVendita"
        _rbAttestatoVendita.Size = New System.Drawing.Size(148, 28)
        _rbAttestatoVendita.TabIndex = 10
        _rbAttestatoVendita.Text = "ATTESTATO VENDITA"
        _rbAttestatoVendita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbAttestatoVendita.UseVisualStyleBackColor = False
        '
        '_rbFattImmediata
        '
        _rbFattImmediata.Appearance = System.Windows.Forms.Appearance.Button
        _rbFattImmediata.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbFattImmediata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbFattImmediata.ForeColor = System.Drawing.Color.Blue
        _rbFattImmediata.Location = New System.Drawing.Point(481, 22)
        _rbFattImmediata.Name = "_rbFattImmediata"
        _rbFattImmediata.Size = New System.Drawing.Size(148, 28)
        _rbFattImmediata.TabIndex = 9
        _rbFattImmediata.Text = "FATTURA IMMEDIATA"
        _rbFattImmediata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbFattImmediata.UseVisualStyleBackColor = False
        '
        '_rbNonRiscosso
        '
        _rbNonRiscosso.Appearance = System.Windows.Forms.Appearance.Button
        _rbNonRiscosso.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbNonRiscosso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbNonRiscosso.ForeColor = System.Drawing.Color.Blue
        _rbNonRiscosso.Location = New System.Drawing.Point(327, 53)
        _rbNonRiscosso.Name = "_rbNonRiscosso"
        _rbNonRiscosso.Size = New System.Drawing.Size(148, 28)
        _rbNonRiscosso.TabIndex = 8
        _rbNonRiscosso.Text = "C.N.R."
        _rbNonRiscosso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbNonRiscosso.UseVisualStyleBackColor = False
        '
        '_rbCarteValori
        '
        _rbCarteValori.Appearance = System.Windows.Forms.Appearance.Button
        _rbCarteValori.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbCarteValori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbCarteValori.ForeColor = System.Drawing.Color.Blue
        _rbCarteValori.Location = New System.Drawing.Point(173, 53)
        _rbCarteValori.Name = "_rbCarteValori"
        _rbCarteValori.Size = New System.Drawing.Size(148, 28)
        _rbCarteValori.TabIndex = 6
        _rbCarteValori.Text = "VENDITA CARTE VALORI"
        _rbCarteValori.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbCarteValori.UseVisualStyleBackColor = False
        '
        '_rbPatentino
        '
        _rbPatentino.Appearance = System.Windows.Forms.Appearance.Button
        _rbPatentino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbPatentino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbPatentino.ForeColor = System.Drawing.Color.Blue
        _rbPatentino.Location = New System.Drawing.Point(19, 53)
        _rbPatentino.Name = "_rbPatentino"
        _rbPatentino.Size = New System.Drawing.Size(148, 28)
        _rbPatentino.TabIndex = 5
        _rbPatentino.Text = "U88/PAT"
        _rbPatentino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbPatentino.UseVisualStyleBackColor = False
        '
        '_rbRicevuta
        '
        _rbRicevuta.Appearance = System.Windows.Forms.Appearance.Button
        _rbRicevuta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbRicevuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbRicevuta.ForeColor = System.Drawing.Color.Blue
        _rbRicevuta.Location = New System.Drawing.Point(327, 22)
        _rbRicevuta.Name = "_rbRicevuta"
        _rbRicevuta.Size = New System.Drawing.Size(148, 28)
        _rbRicevuta.TabIndex = 4
        _rbRicevuta.Text = "RICEVUTA"
        _rbRicevuta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbRicevuta.UseVisualStyleBackColor = False
        '
        '_rbFattura
        '
        _rbFattura.Appearance = System.Windows.Forms.Appearance.Button
        _rbFattura.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbFattura.ForeColor = System.Drawing.Color.Blue
        _rbFattura.Location = New System.Drawing.Point(173, 22)
        _rbFattura.Name = "_rbFattura"
        _rbFattura.Size = New System.Drawing.Size(148, 28)
        _rbFattura.TabIndex = 3
        _rbFattura.Text = "FATTURA"
        _rbFattura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbFattura.UseVisualStyleBackColor = False
        '
        '_rbDDT
        '
        _rbDDT.Appearance = System.Windows.Forms.Appearance.Button
        _rbDDT.BackColor = System.Drawing.SystemColors.ControlDarkDark
        _rbDDT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _rbDDT.ForeColor = System.Drawing.Color.Blue
        _rbDDT.Location = New System.Drawing.Point(19, 22)
        _rbDDT.Name = "_rbDDT"
        _rbDDT.Size = New System.Drawing.Size(148, 28)
        _rbDDT.TabIndex = 2
        _rbDDT.Text = "D.D.T."
        _rbDDT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        _rbDDT.UseVisualStyleBackColor = False
        '
        '_lblTitoloForm
        '
        _lblTitoloForm.AutoSize = True
        _lblTitoloForm.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTitoloForm.ForeColor = System.Drawing.Color.Blue
        _lblTitoloForm.Location = New System.Drawing.Point(199, 9)
        _lblTitoloForm.Name = "_lblTitoloForm"
        _lblTitoloForm.Size = New System.Drawing.Size(430, 25)
        _lblTitoloForm.TabIndex = 54
        _lblTitoloForm.Text = "REGISTRAZIONE DOCUMENTO FISCALE"
        '
        '_gbAnaDocumento
        '
        _gbAnaDocumento.Controls.Add(_txt_destinazione)
        _gbAnaDocumento.Controls.Add(_dtpDataDoc)
        _gbAnaDocumento.Controls.Add(_lbl_destinazione)
        _gbAnaDocumento.Controls.Add(_lblDataDoc)
        _gbAnaDocumento.Controls.Add(_lblNumeroDoc)
        _gbAnaDocumento.Controls.Add(_txtNumeroDoc)
        _gbAnaDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _gbAnaDocumento.ForeColor = System.Drawing.Color.White
        _gbAnaDocumento.Location = New System.Drawing.Point(7, 135)
        _gbAnaDocumento.Name = "_gbAnaDocumento"
        _gbAnaDocumento.Size = New System.Drawing.Size(825, 58)
        _gbAnaDocumento.TabIndex = 64
        _gbAnaDocumento.TabStop = False
        _gbAnaDocumento.Text = "Anagrafica documento: "
        '
        '_txt_destinazione
        '
        _txt_destinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txt_destinazione.Location = New System.Drawing.Point(569, 23)
        _txt_destinazione.Name = "_txt_destinazione"
        _txt_destinazione.Size = New System.Drawing.Size(243, 20)
        _txt_destinazione.TabIndex = 15
        '
        '_dtpDataDoc
        '
        _dtpDataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        _dtpDataDoc.Location = New System.Drawing.Point(217, 24)
        _dtpDataDoc.Name = "_dtpDataDoc"
        _dtpDataDoc.Size = New System.Drawing.Size(200, 20)
        _dtpDataDoc.TabIndex = 16
        '
        '_lbl_destinazione
        '
        _lbl_destinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        _lbl_destinazione.Location = New System.Drawing.Point(427, 26)
        _lbl_destinazione.Name = "_lbl_destinazione"
        _lbl_destinazione.Size = New System.Drawing.Size(173, 13)
        _lbl_destinazione.TabIndex = 14
        _lbl_destinazione.Text = "Destinazione (se diversa) :"
        '
        '_lblDataDoc
        '
        _lblDataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblDataDoc.Location = New System.Drawing.Point(177, 26)
        _lblDataDoc.Name = "_lblDataDoc"
        _lblDataDoc.Size = New System.Drawing.Size(46, 20)
        _lblDataDoc.TabIndex = 12
        _lblDataDoc.Text = "Data:"
        '
        '_lblNumeroDoc
        '
        _lblNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblNumeroDoc.Location = New System.Drawing.Point(8, 26)
        _lblNumeroDoc.Name = "_lblNumeroDoc"
        _lblNumeroDoc.Size = New System.Drawing.Size(60, 20)
        _lblNumeroDoc.TabIndex = 10
        _lblNumeroDoc.Text = "Numero:"
        '
        '_txtNumeroDoc
        '
        _txtNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtNumeroDoc.Location = New System.Drawing.Point(69, 24)
        _txtNumeroDoc.Name = "_txtNumeroDoc"
        _txtNumeroDoc.Size = New System.Drawing.Size(100, 20)
        _txtNumeroDoc.TabIndex = 11
        '
        '_lblNOTE
        '
        _lblNOTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblNOTE.Location = New System.Drawing.Point(17, 517)
        _lblNOTE.Name = "_lblNOTE"
        _lblNOTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        _lblNOTE.Size = New System.Drawing.Size(100, 20)
        _lblNOTE.TabIndex = 65
        _lblNOTE.Text = "NOTE:"
        '
        'A130_Documentistica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(841, 604)
        Me.Controls.Add(_txt_note)
        Me.Controls.Add(_lblNOTE)
        Me.Controls.Add(_gbAnaDocumento)
        Me.Controls.Add(_bnEsci)
        Me.Controls.Add(_bnRicerca)
        Me.Controls.Add(_bnAnnulla)
        Me.Controls.Add(_bnRegistra)
        Me.Controls.Add(_gbAnaVettore)
        Me.Controls.Add(_gbCoordinatePagamento)
        Me.Controls.Add(_gbAnaCliente)
        Me.Controls.Add(_gbTipoDocumento)
        Me.Controls.Add(_lblTitoloForm)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        _gbAnaVettore.ResumeLayout(False)
        _gbAnaVettore.PerformLayout()
        _gbCoordinatePagamento.ResumeLayout(False)
        _gbCoordinatePagamento.PerformLayout()
        _gbAnaCliente.ResumeLayout(False)
        _gbAnaCliente.PerformLayout()
        _gbTipoDocumento.ResumeLayout(False)
        _gbAnaDocumento.ResumeLayout(False)
        _gbAnaDocumento.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
