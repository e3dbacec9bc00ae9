Partial Class A043_EmittentiBuoniPasto
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._tabAnagrafica = New System.Windows.Forms.TabControl
        Me._pageAnagrafica = New System.Windows.Forms.TabPage
        Me._gbPagamenti = New System.Windows.Forms.GroupBox
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox
        Me._lblTipologie = New System.Windows.Forms.Label
        Me._gbDatiBanca = New System.Windows.Forms.GroupBox
        Me._txtIBan = New System.Windows.Forms.TextBox
        Me._lblIBan = New System.Windows.Forms.Label
        Me._txtBanca = New System.Windows.Forms.TextBox
        Me._lblBanca = New System.Windows.Forms.Label
        Me._bnAgenzia = New System.Windows.Forms.Button
        Me._bnBanca = New System.Windows.Forms.Button
        Me._txtAbi = New System.Windows.Forms.TextBox
        Me._lblAbi = New System.Windows.Forms.Label
        Me._txtFrazione = New System.Windows.Forms.TextBox
        Me._lblFrazione = New System.Windows.Forms.Label
        Me._txtCin = New System.Windows.Forms.TextBox
        Me._txtConto = New System.Windows.Forms.TextBox
        Me._txtCab = New System.Windows.Forms.TextBox
        Me._lblCab = New System.Windows.Forms.Label
        Me._txtBBan = New System.Windows.Forms.TextBox
        Me._txtAgenzia = New System.Windows.Forms.TextBox
        Me._lblAgenzia = New System.Windows.Forms.Label
        Me._lblBBan = New System.Windows.Forms.Label
        Me._lblConto = New System.Windows.Forms.Label
        Me._lblCin = New System.Windows.Forms.Label
        Me._gbDatiFisc = New System.Windows.Forms.GroupBox
        Me._txtCodFiscale = New System.Windows.Forms.TextBox
        Me._lblCodFiscale = New System.Windows.Forms.Label
        Me._txtIva = New System.Windows.Forms.TextBox
        Me._lblIva = New System.Windows.Forms.Label
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._lblVia = New System.Windows.Forms.Label
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._lblComune = New System.Windows.Forms.Label
        Me._txtFax = New System.Windows.Forms.TextBox
        Me._txtCellulare = New System.Windows.Forms.TextBox
        Me._lblFax = New System.Windows.Forms.Label
        Me._txtMail = New System.Windows.Forms.TextBox
        Me._lblCellulare = New System.Windows.Forms.Label
        Me._txtWeb = New System.Windows.Forms.TextBox
        Me._lblMail = New System.Windows.Forms.Label
        Me._lblWeb = New System.Windows.Forms.Label
        Me._gbGeneral = New System.Windows.Forms.GroupBox
        Me._txtCognome = New System.Windows.Forms.TextBox
        Me._txtCodCliente = New System.Windows.Forms.TextBox
        Me._txtNome = New System.Windows.Forms.TextBox
        Me._txtNomeBreve = New System.Windows.Forms.TextBox
        Me._lblNomeBreve = New System.Windows.Forms.Label
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblCognome = New System.Windows.Forms.Label
        Me._lblNome = New System.Windows.Forms.Label
        Me._pageTagli = New System.Windows.Forms.TabPage
        Me._gbNuovoTaglio = New System.Windows.Forms.GroupBox
        Me._tastierino = New ElriTor.TastierinoNumericoTextBox
        Me._txtNuovoTaglio = New System.Windows.Forms.TextBox
        Me._lblAnaTagli = New System.Windows.Forms.Label
        Me._lstAnaTagli = New System.Windows.Forms.ListBox
        Me._bnAggiungiTaglio = New System.Windows.Forms.Button
        Me._lblNuovoTaglio = New System.Windows.Forms.Label
        Me._gbListaTagli = New System.Windows.Forms.GroupBox
        Me._bnRimuoviTaglio = New System.Windows.Forms.Button
        Me._txtImportoTaglio = New System.Windows.Forms.TextBox
        Me._lblImportoTaglio = New System.Windows.Forms.Label
        Me._lstTagli = New System.Windows.Forms.ListBox
        Me._pageScontistica = New System.Windows.Forms.TabPage
        Me._gbSconti = New System.Windows.Forms.GroupBox
        Me._txtAliqMaggiorazione = New System.Windows.Forms.TextBox
        Me._txtAliqSconto = New System.Windows.Forms.TextBox
        Me._lblAliqMaggiorazione = New System.Windows.Forms.Label
        Me._lblAliqSconto = New System.Windows.Forms.Label
        Me._txtMaggiorazione = New System.Windows.Forms.TextBox
        Me._txtSconto = New System.Windows.Forms.TextBox
        Me._lblMaggiorazione = New System.Windows.Forms.Label
        Me._lblSconto = New System.Windows.Forms.Label
        Me._tabAnagrafica.SuspendLayout()
        Me._pageAnagrafica.SuspendLayout()
        Me._gbPagamenti.SuspendLayout()
        Me._gbDatiBanca.SuspendLayout()
        Me._gbDatiFisc.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        Me._pageTagli.SuspendLayout()
        Me._gbNuovoTaglio.SuspendLayout()
        Me._gbListaTagli.SuspendLayout()
        Me._pageScontistica.SuspendLayout()
        Me._gbSconti.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 573)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 79
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 573)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 78
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 573)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 80
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(495, 573)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 81
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_tabAnagrafica
        '
        Me._tabAnagrafica.Controls.Add(Me._pageAnagrafica)
        Me._tabAnagrafica.Controls.Add(Me._pageTagli)
        Me._tabAnagrafica.Controls.Add(Me._pageScontistica)
        Me._tabAnagrafica.Location = New System.Drawing.Point(12, 12)
        Me._tabAnagrafica.Name = "_tabAnagrafica"
        Me._tabAnagrafica.SelectedIndex = 0
        Me._tabAnagrafica.Size = New System.Drawing.Size(553, 553)
        Me._tabAnagrafica.TabIndex = 77
        '
        '_pageAnagrafica
        '
        Me._pageAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pageAnagrafica.Controls.Add(Me._gbPagamenti)
        Me._pageAnagrafica.Controls.Add(Me._gbDatiBanca)
        Me._pageAnagrafica.Controls.Add(Me._gbDatiFisc)
        Me._pageAnagrafica.Controls.Add(Me._gbRecapiti)
        Me._pageAnagrafica.Controls.Add(Me._gbGeneral)
        Me._pageAnagrafica.Location = New System.Drawing.Point(4, 22)
        Me._pageAnagrafica.Name = "_pageAnagrafica"
        Me._pageAnagrafica.Padding = New System.Windows.Forms.Padding(3)
        Me._pageAnagrafica.Size = New System.Drawing.Size(545, 527)
        Me._pageAnagrafica.TabIndex = 0
        Me._pageAnagrafica.Text = "Anagrafica"
        '
        '_gbPagamenti
        '
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._lblTipologie)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(350, 303)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(188, 66)
        Me._gbPagamenti.TabIndex = 41
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Descrizione Pagamenti"
        '
        '_cmbPagamenti
        '
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(12, 34)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(166, 21)
        Me._cmbPagamenti.TabIndex = 36
        '
        '_lblTipologie
        '
        Me._lblTipologie.ForeColor = System.Drawing.Color.White
        Me._lblTipologie.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologie.Name = "_lblTipologie"
        Me._lblTipologie.Size = New System.Drawing.Size(100, 20)
        Me._lblTipologie.TabIndex = 35
        Me._lblTipologie.Text = "Tipologie"
        '
        '_gbDatiBanca
        '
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
        Me._gbDatiBanca.Location = New System.Drawing.Point(10, 370)
        Me._gbDatiBanca.Name = "_gbDatiBanca"
        Me._gbDatiBanca.Size = New System.Drawing.Size(528, 150)
        Me._gbDatiBanca.TabIndex = 42
        Me._gbDatiBanca.TabStop = False
        Me._gbDatiBanca.Text = "Dati Bancari"
        '
        '_txtIBan
        '
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(118, 76)
        Me._txtIBan.MaxLength = 34
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(100, 20)
        Me._txtIBan.TabIndex = 44
        '
        '_lblIBan
        '
        Me._lblIBan.ForeColor = System.Drawing.Color.White
        Me._lblIBan.Location = New System.Drawing.Point(116, 59)
        Me._lblIBan.Name = "_lblIBan"
        Me._lblIBan.Size = New System.Drawing.Size(100, 20)
        Me._lblIBan.TabIndex = 43
        Me._lblIBan.Text = "IBan"
        '
        '_txtBanca
        '
        Me._txtBanca.BackColor = System.Drawing.Color.White
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(12, 34)
        Me._txtBanca.MaxLength = 11
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.ReadOnly = True
        Me._txtBanca.Size = New System.Drawing.Size(200, 20)
        Me._txtBanca.TabIndex = 39
        '
        '_lblBanca
        '
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(10, 17)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(100, 20)
        Me._lblBanca.TabIndex = 38
        Me._lblBanca.Text = "Banca"
        '
        '_bnAgenzia
        '
        Me._bnAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAgenzia.ForeColor = System.Drawing.Color.White
        Me._bnAgenzia.Location = New System.Drawing.Point(475, 33)
        Me._bnAgenzia.Name = "_bnAgenzia"
        Me._bnAgenzia.Size = New System.Drawing.Size(43, 23)
        Me._bnAgenzia.TabIndex = 49
        Me._bnAgenzia.Text = "..."
        '
        '_bnBanca
        '
        Me._bnBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnBanca.ForeColor = System.Drawing.Color.White
        Me._bnBanca.Location = New System.Drawing.Point(224, 33)
        Me._bnBanca.Name = "_bnBanca"
        Me._bnBanca.Size = New System.Drawing.Size(43, 23)
        Me._bnBanca.TabIndex = 40
        Me._bnBanca.Text = "..."
        '
        '_txtAbi
        '
        Me._txtAbi.BackColor = System.Drawing.Color.White
        Me._txtAbi.ForeColor = System.Drawing.Color.Black
        Me._txtAbi.Location = New System.Drawing.Point(12, 76)
        Me._txtAbi.MaxLength = 16
        Me._txtAbi.Name = "_txtAbi"
        Me._txtAbi.ReadOnly = True
        Me._txtAbi.Size = New System.Drawing.Size(100, 20)
        Me._txtAbi.TabIndex = 42
        '
        '_lblAbi
        '
        Me._lblAbi.ForeColor = System.Drawing.Color.White
        Me._lblAbi.Location = New System.Drawing.Point(10, 59)
        Me._lblAbi.Name = "_lblAbi"
        Me._lblAbi.Size = New System.Drawing.Size(100, 20)
        Me._lblAbi.TabIndex = 41
        Me._lblAbi.Text = "Abi"
        '
        '_txtFrazione
        '
        Me._txtFrazione.BackColor = System.Drawing.Color.White
        Me._txtFrazione.ForeColor = System.Drawing.Color.Black
        Me._txtFrazione.Location = New System.Drawing.Point(418, 118)
        Me._txtFrazione.MaxLength = 16
        Me._txtFrazione.Name = "_txtFrazione"
        Me._txtFrazione.ReadOnly = True
        Me._txtFrazione.Size = New System.Drawing.Size(100, 20)
        Me._txtFrazione.TabIndex = 57
        '
        '_lblFrazione
        '
        Me._lblFrazione.ForeColor = System.Drawing.Color.White
        Me._lblFrazione.Location = New System.Drawing.Point(416, 101)
        Me._lblFrazione.Name = "_lblFrazione"
        Me._lblFrazione.Size = New System.Drawing.Size(100, 20)
        Me._lblFrazione.TabIndex = 56
        Me._lblFrazione.Text = "Frazione"
        '
        '_txtCin
        '
        Me._txtCin.ForeColor = System.Drawing.Color.Black
        Me._txtCin.Location = New System.Drawing.Point(418, 76)
        Me._txtCin.MaxLength = 16
        Me._txtCin.Name = "_txtCin"
        Me._txtCin.Size = New System.Drawing.Size(100, 20)
        Me._txtCin.TabIndex = 53
        '
        '_txtConto
        '
        Me._txtConto.ForeColor = System.Drawing.Color.Black
        Me._txtConto.Location = New System.Drawing.Point(312, 76)
        Me._txtConto.MaxLength = 16
        Me._txtConto.Name = "_txtConto"
        Me._txtConto.Size = New System.Drawing.Size(100, 20)
        Me._txtConto.TabIndex = 51
        '
        '_txtCab
        '
        Me._txtCab.BackColor = System.Drawing.Color.White
        Me._txtCab.ForeColor = System.Drawing.Color.Black
        Me._txtCab.Location = New System.Drawing.Point(312, 118)
        Me._txtCab.MaxLength = 16
        Me._txtCab.Name = "_txtCab"
        Me._txtCab.ReadOnly = True
        Me._txtCab.Size = New System.Drawing.Size(100, 20)
        Me._txtCab.TabIndex = 55
        '
        '_lblCab
        '
        Me._lblCab.ForeColor = System.Drawing.Color.White
        Me._lblCab.Location = New System.Drawing.Point(310, 101)
        Me._lblCab.Name = "_lblCab"
        Me._lblCab.Size = New System.Drawing.Size(100, 20)
        Me._lblCab.TabIndex = 54
        Me._lblCab.Text = "Cab"
        '
        '_txtBBan
        '
        Me._txtBBan.ForeColor = System.Drawing.Color.Black
        Me._txtBBan.Location = New System.Drawing.Point(12, 118)
        Me._txtBBan.MaxLength = 16
        Me._txtBBan.Name = "_txtBBan"
        Me._txtBBan.Size = New System.Drawing.Size(250, 20)
        Me._txtBBan.TabIndex = 46
        '
        '_txtAgenzia
        '
        Me._txtAgenzia.BackColor = System.Drawing.Color.White
        Me._txtAgenzia.ForeColor = System.Drawing.Color.Black
        Me._txtAgenzia.Location = New System.Drawing.Point(312, 34)
        Me._txtAgenzia.MaxLength = 16
        Me._txtAgenzia.Name = "_txtAgenzia"
        Me._txtAgenzia.ReadOnly = True
        Me._txtAgenzia.Size = New System.Drawing.Size(150, 20)
        Me._txtAgenzia.TabIndex = 48
        '
        '_lblAgenzia
        '
        Me._lblAgenzia.ForeColor = System.Drawing.Color.White
        Me._lblAgenzia.Location = New System.Drawing.Point(310, 17)
        Me._lblAgenzia.Name = "_lblAgenzia"
        Me._lblAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblAgenzia.TabIndex = 47
        Me._lblAgenzia.Text = "Agenzia"
        '
        '_lblBBan
        '
        Me._lblBBan.ForeColor = System.Drawing.Color.White
        Me._lblBBan.Location = New System.Drawing.Point(10, 101)
        Me._lblBBan.Name = "_lblBBan"
        Me._lblBBan.Size = New System.Drawing.Size(100, 20)
        Me._lblBBan.TabIndex = 45
        Me._lblBBan.Text = "BBan"
        '
        '_lblConto
        '
        Me._lblConto.ForeColor = System.Drawing.Color.White
        Me._lblConto.Location = New System.Drawing.Point(310, 59)
        Me._lblConto.Name = "_lblConto"
        Me._lblConto.Size = New System.Drawing.Size(100, 20)
        Me._lblConto.TabIndex = 50
        Me._lblConto.Text = "Conto Corrente"
        '
        '_lblCin
        '
        Me._lblCin.ForeColor = System.Drawing.Color.White
        Me._lblCin.Location = New System.Drawing.Point(416, 59)
        Me._lblCin.Name = "_lblCin"
        Me._lblCin.Size = New System.Drawing.Size(100, 20)
        Me._lblCin.TabIndex = 52
        Me._lblCin.Text = "Cin"
        '
        '_gbDatiFisc
        '
        Me._gbDatiFisc.Controls.Add(Me._txtCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._lblCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._txtIva)
        Me._gbDatiFisc.Controls.Add(Me._lblIva)
        Me._gbDatiFisc.ForeColor = System.Drawing.Color.White
        Me._gbDatiFisc.Location = New System.Drawing.Point(10, 303)
        Me._gbDatiFisc.Name = "_gbDatiFisc"
        Me._gbDatiFisc.Size = New System.Drawing.Size(334, 66)
        Me._gbDatiFisc.TabIndex = 40
        Me._gbDatiFisc.TabStop = False
        Me._gbDatiFisc.Text = "Dati Fiscali"
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(168, 34)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(150, 20)
        Me._txtCodFiscale.TabIndex = 33
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(166, 17)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 32
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.Location = New System.Drawing.Point(12, 34)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(150, 20)
        Me._txtIva.TabIndex = 31
        '
        '_lblIva
        '
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(10, 17)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 30
        Me._lblIva.Text = "Partita IVA"
        '
        '_gbRecapiti
        '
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
        Me._gbRecapiti.Location = New System.Drawing.Point(10, 153)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(528, 150)
        Me._gbRecapiti.TabIndex = 39
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Domicili e Recapiti"
        '
        '_txtTelefono
        '
        Me._txtTelefono.ForeColor = System.Drawing.Color.Black
        Me._txtTelefono.Location = New System.Drawing.Point(12, 76)
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(100, 20)
        Me._txtTelefono.TabIndex = 20
        '
        '_txtVia
        '
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(12, 34)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(250, 20)
        Me._txtVia.TabIndex = 16
        '
        '_lblTelefono
        '
        Me._lblTelefono.ForeColor = System.Drawing.Color.White
        Me._lblTelefono.Location = New System.Drawing.Point(10, 59)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 19
        Me._lblTelefono.Text = "Telefono"
        '
        '_lblVia
        '
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 17)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 15
        Me._lblVia.Text = "Via"
        '
        '_cmbComune
        '
        Me._cmbComune.Location = New System.Drawing.Point(312, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(200, 21)
        Me._cmbComune.TabIndex = 18
        '
        '_lblComune
        '
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(310, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(91, 23)
        Me._lblComune.TabIndex = 17
        Me._lblComune.Text = "Comune"
        '
        '_txtFax
        '
        Me._txtFax.ForeColor = System.Drawing.Color.Black
        Me._txtFax.Location = New System.Drawing.Point(118, 76)
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(100, 20)
        Me._txtFax.TabIndex = 22
        '
        '_txtCellulare
        '
        Me._txtCellulare.ForeColor = System.Drawing.Color.Black
        Me._txtCellulare.Location = New System.Drawing.Point(224, 76)
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(100, 20)
        Me._txtCellulare.TabIndex = 24
        '
        '_lblFax
        '
        Me._lblFax.ForeColor = System.Drawing.Color.White
        Me._lblFax.Location = New System.Drawing.Point(116, 59)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(100, 20)
        Me._lblFax.TabIndex = 21
        Me._lblFax.Text = "Fax"
        '
        '_txtMail
        '
        Me._txtMail.ForeColor = System.Drawing.Color.Black
        Me._txtMail.Location = New System.Drawing.Point(12, 118)
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(250, 20)
        Me._txtMail.TabIndex = 26
        '
        '_lblCellulare
        '
        Me._lblCellulare.ForeColor = System.Drawing.Color.White
        Me._lblCellulare.Location = New System.Drawing.Point(222, 59)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(100, 20)
        Me._lblCellulare.TabIndex = 23
        Me._lblCellulare.Text = "Cellulare"
        '
        '_txtWeb
        '
        Me._txtWeb.ForeColor = System.Drawing.Color.Black
        Me._txtWeb.Location = New System.Drawing.Point(282, 118)
        Me._txtWeb.Name = "_txtWeb"
        Me._txtWeb.Size = New System.Drawing.Size(230, 20)
        Me._txtWeb.TabIndex = 28
        '
        '_lblMail
        '
        Me._lblMail.ForeColor = System.Drawing.Color.White
        Me._lblMail.Location = New System.Drawing.Point(10, 101)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(100, 20)
        Me._lblMail.TabIndex = 25
        Me._lblMail.Text = "Mail"
        '
        '_lblWeb
        '
        Me._lblWeb.ForeColor = System.Drawing.Color.White
        Me._lblWeb.Location = New System.Drawing.Point(280, 101)
        Me._lblWeb.Name = "_lblWeb"
        Me._lblWeb.Size = New System.Drawing.Size(100, 20)
        Me._lblWeb.TabIndex = 27
        Me._lblWeb.Text = "Web"
        '
        '_gbGeneral
        '
        Me._gbGeneral.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbGeneral.Controls.Add(Me._txtCognome)
        Me._gbGeneral.Controls.Add(Me._txtCodCliente)
        Me._gbGeneral.Controls.Add(Me._txtNome)
        Me._gbGeneral.Controls.Add(Me._txtNomeBreve)
        Me._gbGeneral.Controls.Add(Me._lblNomeBreve)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCodice)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCognome)
        Me._gbGeneral.Controls.Add(Me._lblNome)
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(10, 2)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(528, 150)
        Me._gbGeneral.TabIndex = 38
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Dati Anagrafici"
        '
        '_txtCognome
        '
        Me._txtCognome.Location = New System.Drawing.Point(12, 118)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 9
        '
        '_txtCodCliente
        '
        Me._txtCodCliente.Enabled = False
        Me._txtCodCliente.Location = New System.Drawing.Point(12, 34)
        Me._txtCodCliente.Name = "_txtCodCliente"
        Me._txtCodCliente.Size = New System.Drawing.Size(100, 20)
        Me._txtCodCliente.TabIndex = 3
        '
        '_txtNome
        '
        Me._txtNome.AcceptsReturn = True
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 11
        '
        '_txtNomeBreve
        '
        Me._txtNomeBreve.ForeColor = System.Drawing.Color.Black
        Me._txtNomeBreve.Location = New System.Drawing.Point(362, 118)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.Size = New System.Drawing.Size(150, 20)
        Me._txtNomeBreve.TabIndex = 13
        '
        '_lblNomeBreve
        '
        Me._lblNomeBreve.ForeColor = System.Drawing.Color.White
        Me._lblNomeBreve.Location = New System.Drawing.Point(360, 101)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(100, 20)
        Me._lblNomeBreve.TabIndex = 12
        Me._lblNomeBreve.Text = "Nome breve"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 76)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(500, 20)
        Me._txtDenominazione.TabIndex = 7
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(10, 17)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.Text = "Codice"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 6
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblCognome
        '
        Me._lblCognome.ForeColor = System.Drawing.Color.White
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 8
        Me._lblCognome.Text = "Cognome"
        '
        '_lblNome
        '
        Me._lblNome.ForeColor = System.Drawing.Color.White
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 10
        Me._lblNome.Text = "Codice Affiliato"
        '
        '_pageTagli
        '
        Me._pageTagli.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pageTagli.Controls.Add(Me._gbNuovoTaglio)
        Me._pageTagli.Controls.Add(Me._gbListaTagli)
        Me._pageTagli.Location = New System.Drawing.Point(4, 22)
        Me._pageTagli.Name = "_pageTagli"
        Me._pageTagli.Padding = New System.Windows.Forms.Padding(3)
        Me._pageTagli.Size = New System.Drawing.Size(545, 527)
        Me._pageTagli.TabIndex = 1
        Me._pageTagli.Text = "Tagli Buoni Pasto"
        '
        '_gbNuovoTaglio
        '
        Me._gbNuovoTaglio.Controls.Add(Me._tastierino)
        Me._gbNuovoTaglio.Controls.Add(Me._txtNuovoTaglio)
        Me._gbNuovoTaglio.Controls.Add(Me._lblAnaTagli)
        Me._gbNuovoTaglio.Controls.Add(Me._lstAnaTagli)
        Me._gbNuovoTaglio.Controls.Add(Me._bnAggiungiTaglio)
        Me._gbNuovoTaglio.Controls.Add(Me._lblNuovoTaglio)
        Me._gbNuovoTaglio.ForeColor = System.Drawing.Color.White
        Me._gbNuovoTaglio.Location = New System.Drawing.Point(10, 256)
        Me._gbNuovoTaglio.Name = "_gbNuovoTaglio"
        Me._gbNuovoTaglio.Size = New System.Drawing.Size(528, 264)
        Me._gbNuovoTaglio.TabIndex = 2
        Me._gbNuovoTaglio.TabStop = False
        Me._gbNuovoTaglio.Text = "Inserimento nuovo taglio "
        '
        '_tastierino
        '
        Me._tastierino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tastierino.Location = New System.Drawing.Point(11, 30)
        Me._tastierino.Name = "_tastierino"
        Me._tastierino.Size = New System.Drawing.Size(203, 202)
        Me._tastierino.TabIndex = 80
        Me._tastierino.Valore = Nothing
        '
        '_txtNuovoTaglio
        '
        Me._txtNuovoTaglio.BackColor = System.Drawing.Color.White
        Me._txtNuovoTaglio.Location = New System.Drawing.Point(223, 198)
        Me._txtNuovoTaglio.Name = "_txtNuovoTaglio"
        Me._txtNuovoTaglio.ReadOnly = True
        Me._txtNuovoTaglio.Size = New System.Drawing.Size(160, 20)
        Me._txtNuovoTaglio.TabIndex = 79
        '
        '_lblAnaTagli
        '
        Me._lblAnaTagli.Location = New System.Drawing.Point(221, 17)
        Me._lblAnaTagli.Name = "_lblAnaTagli"
        Me._lblAnaTagli.Size = New System.Drawing.Size(100, 20)
        Me._lblAnaTagli.TabIndex = 78
        Me._lblAnaTagli.Text = "Anagrafica tagli"
        '
        '_lstAnaTagli
        '
        Me._lstAnaTagli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstAnaTagli.FormattingEnabled = True
        Me._lstAnaTagli.ItemHeight = 16
        Me._lstAnaTagli.Location = New System.Drawing.Point(224, 40)
        Me._lstAnaTagli.Name = "_lstAnaTagli"
        Me._lstAnaTagli.Size = New System.Drawing.Size(245, 116)
        Me._lstAnaTagli.TabIndex = 77
        '
        '_bnAggiungiTaglio
        '
        Me._bnAggiungiTaglio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiungiTaglio.ForeColor = System.Drawing.Color.White
        Me._bnAggiungiTaglio.Location = New System.Drawing.Point(397, 191)
        Me._bnAggiungiTaglio.Name = "_bnAggiungiTaglio"
        Me._bnAggiungiTaglio.Size = New System.Drawing.Size(72, 32)
        Me._bnAggiungiTaglio.TabIndex = 76
        Me._bnAggiungiTaglio.Text = "Aggiungi"
        Me._bnAggiungiTaglio.UseVisualStyleBackColor = False
        '
        '_lblNuovoTaglio
        '
        Me._lblNuovoTaglio.Location = New System.Drawing.Point(221, 177)
        Me._lblNuovoTaglio.Name = "_lblNuovoTaglio"
        Me._lblNuovoTaglio.Size = New System.Drawing.Size(160, 20)
        Me._lblNuovoTaglio.TabIndex = 1
        Me._lblNuovoTaglio.Text = "Importo nuovo taglio"
        '
        '_gbListaTagli
        '
        Me._gbListaTagli.Controls.Add(Me._bnRimuoviTaglio)
        Me._gbListaTagli.Controls.Add(Me._txtImportoTaglio)
        Me._gbListaTagli.Controls.Add(Me._lblImportoTaglio)
        Me._gbListaTagli.Controls.Add(Me._lstTagli)
        Me._gbListaTagli.ForeColor = System.Drawing.Color.White
        Me._gbListaTagli.Location = New System.Drawing.Point(10, 2)
        Me._gbListaTagli.Name = "_gbListaTagli"
        Me._gbListaTagli.Size = New System.Drawing.Size(528, 248)
        Me._gbListaTagli.TabIndex = 1
        Me._gbListaTagli.TabStop = False
        Me._gbListaTagli.Text = "Tagli associati all'emittente "
        '
        '_bnRimuoviTaglio
        '
        Me._bnRimuoviTaglio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRimuoviTaglio.ForeColor = System.Drawing.Color.White
        Me._bnRimuoviTaglio.Location = New System.Drawing.Point(153, 209)
        Me._bnRimuoviTaglio.Name = "_bnRimuoviTaglio"
        Me._bnRimuoviTaglio.Size = New System.Drawing.Size(72, 32)
        Me._bnRimuoviTaglio.TabIndex = 75
        Me._bnRimuoviTaglio.Text = "Rimuovi"
        Me._bnRimuoviTaglio.UseVisualStyleBackColor = False
        '
        '_txtImportoTaglio
        '
        Me._txtImportoTaglio.BackColor = System.Drawing.Color.White
        Me._txtImportoTaglio.Location = New System.Drawing.Point(12, 216)
        Me._txtImportoTaglio.Name = "_txtImportoTaglio"
        Me._txtImportoTaglio.ReadOnly = True
        Me._txtImportoTaglio.Size = New System.Drawing.Size(135, 20)
        Me._txtImportoTaglio.TabIndex = 2
        '
        '_lblImportoTaglio
        '
        Me._lblImportoTaglio.Location = New System.Drawing.Point(10, 193)
        Me._lblImportoTaglio.Name = "_lblImportoTaglio"
        Me._lblImportoTaglio.Size = New System.Drawing.Size(204, 20)
        Me._lblImportoTaglio.TabIndex = 1
        Me._lblImportoTaglio.Text = "Importo taglio"
        '
        '_lstTagli
        '
        Me._lstTagli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstTagli.FormattingEnabled = True
        Me._lstTagli.ItemHeight = 16
        Me._lstTagli.Location = New System.Drawing.Point(12, 17)
        Me._lstTagli.Name = "_lstTagli"
        Me._lstTagli.Size = New System.Drawing.Size(500, 148)
        Me._lstTagli.TabIndex = 0
        '
        '_pageScontistica
        '
        Me._pageScontistica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pageScontistica.Controls.Add(Me._gbSconti)
        Me._pageScontistica.Location = New System.Drawing.Point(4, 22)
        Me._pageScontistica.Name = "_pageScontistica"
        Me._pageScontistica.Padding = New System.Windows.Forms.Padding(3)
        Me._pageScontistica.Size = New System.Drawing.Size(545, 527)
        Me._pageScontistica.TabIndex = 2
        Me._pageScontistica.Text = "Scontistica "
        '
        '_gbSconti
        '
        Me._gbSconti.Controls.Add(Me._txtAliqMaggiorazione)
        Me._gbSconti.Controls.Add(Me._txtAliqSconto)
        Me._gbSconti.Controls.Add(Me._lblAliqMaggiorazione)
        Me._gbSconti.Controls.Add(Me._lblAliqSconto)
        Me._gbSconti.Controls.Add(Me._txtMaggiorazione)
        Me._gbSconti.Controls.Add(Me._txtSconto)
        Me._gbSconti.Controls.Add(Me._lblMaggiorazione)
        Me._gbSconti.Controls.Add(Me._lblSconto)
        Me._gbSconti.ForeColor = System.Drawing.Color.White
        Me._gbSconti.Location = New System.Drawing.Point(10, 2)
        Me._gbSconti.Name = "_gbSconti"
        Me._gbSconti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._gbSconti.Size = New System.Drawing.Size(528, 66)
        Me._gbSconti.TabIndex = 59
        Me._gbSconti.TabStop = False
        Me._gbSconti.Text = "Digitare lo sconto "
        '
        '_txtAliqMaggiorazione
        '
        Me._txtAliqMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqMaggiorazione.Location = New System.Drawing.Point(240, 34)
        Me._txtAliqMaggiorazione.Name = "_txtAliqMaggiorazione"
        Me._txtAliqMaggiorazione.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqMaggiorazione.TabIndex = 66
        '
        '_txtAliqSconto
        '
        Me._txtAliqSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqSconto.Location = New System.Drawing.Point(164, 34)
        Me._txtAliqSconto.Name = "_txtAliqSconto"
        Me._txtAliqSconto.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqSconto.TabIndex = 64
        '
        '_lblAliqMaggiorazione
        '
        Me._lblAliqMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblAliqMaggiorazione.Location = New System.Drawing.Point(238, 17)
        Me._lblAliqMaggiorazione.Name = "_lblAliqMaggiorazione"
        Me._lblAliqMaggiorazione.Size = New System.Drawing.Size(54, 23)
        Me._lblAliqMaggiorazione.TabIndex = 65
        Me._lblAliqMaggiorazione.Text = "Aliq Magg"
        '
        '_lblAliqSconto
        '
        Me._lblAliqSconto.ForeColor = System.Drawing.Color.White
        Me._lblAliqSconto.Location = New System.Drawing.Point(162, 17)
        Me._lblAliqSconto.Name = "_lblAliqSconto"
        Me._lblAliqSconto.Size = New System.Drawing.Size(62, 23)
        Me._lblAliqSconto.TabIndex = 63
        Me._lblAliqSconto.Text = "Aliq sconto"
        '
        '_txtMaggiorazione
        '
        Me._txtMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMaggiorazione.Location = New System.Drawing.Point(88, 34)
        Me._txtMaggiorazione.Name = "_txtMaggiorazione"
        Me._txtMaggiorazione.Size = New System.Drawing.Size(70, 20)
        Me._txtMaggiorazione.TabIndex = 62
        '
        '_txtSconto
        '
        Me._txtSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSconto.Location = New System.Drawing.Point(12, 34)
        Me._txtSconto.Name = "_txtSconto"
        Me._txtSconto.Size = New System.Drawing.Size(70, 20)
        Me._txtSconto.TabIndex = 60
        '
        '_lblMaggiorazione
        '
        Me._lblMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblMaggiorazione.Location = New System.Drawing.Point(86, 17)
        Me._lblMaggiorazione.Name = "_lblMaggiorazione"
        Me._lblMaggiorazione.Size = New System.Drawing.Size(100, 20)
        Me._lblMaggiorazione.TabIndex = 61
        Me._lblMaggiorazione.Text = "Magg"
        '
        '_lblSconto
        '
        Me._lblSconto.ForeColor = System.Drawing.Color.White
        Me._lblSconto.Location = New System.Drawing.Point(10, 17)
        Me._lblSconto.Name = "_lblSconto"
        Me._lblSconto.Size = New System.Drawing.Size(100, 20)
        Me._lblSconto.TabIndex = 59
        Me._lblSconto.Text = "Sconto"
        '
        'A043_EmittentiBuoniPasto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(579, 610)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._tabAnagrafica)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tabAnagrafica.ResumeLayout(False)
        Me._pageAnagrafica.ResumeLayout(False)
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbDatiBanca.ResumeLayout(False)
        Me._gbDatiBanca.PerformLayout()
        Me._gbDatiFisc.ResumeLayout(False)
        Me._gbDatiFisc.PerformLayout()
        Me._gbRecapiti.ResumeLayout(False)
        Me._gbRecapiti.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me._pageTagli.ResumeLayout(False)
        Me._gbNuovoTaglio.ResumeLayout(False)
        Me._gbNuovoTaglio.PerformLayout()
        Me._gbListaTagli.ResumeLayout(False)
        Me._gbListaTagli.PerformLayout()
        Me._pageScontistica.ResumeLayout(False)
        Me._gbSconti.ResumeLayout(False)
        Me._gbSconti.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
