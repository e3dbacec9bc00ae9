Partial Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla 
    'nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._chkGiacenzaImpostabileComposto = New System.Windows.Forms.CheckBox()
        Me._gbBarcode = New System.Windows.Forms.GroupBox()
        Me._bnStampaBarcode = New System.Windows.Forms.Button()
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox()
        Me._chkArticoloComposto = New System.Windows.Forms.CheckBox()
        Me._bnCopiaDa = New System.Windows.Forms.Button()
        Me._gbConfezioni = New System.Windows.Forms.GroupBox()
        Me._lstConfezione = New System.Windows.Forms.ListBox()
        Me._txtQta = New System.Windows.Forms.TextBox()
        Me._lblQta = New System.Windows.Forms.Label()
        Me._bnConfezione = New System.Windows.Forms.Button()
        Me._gbUnita = New System.Windows.Forms.GroupBox()
        Me._cmbUdmAcquisto = New System.Windows.Forms.ComboBox()
        Me._cmbUdmVendita = New System.Windows.Forms.ComboBox()
        Me._cmbUdmRiordino = New System.Windows.Forms.ComboBox()
        Me._lblUdmVendita = New System.Windows.Forms.Label()
        Me._lblUdmAcquisto = New System.Windows.Forms.Label()
        Me._lblUdmRiordino = New System.Windows.Forms.Label()
        Me._txtPeso = New System.Windows.Forms.TextBox()
        Me._lblPeso = New System.Windows.Forms.Label()
        Me._gbGestione = New System.Windows.Forms.GroupBox()
        Me._lblDataUltimoAggiornamento = New System.Windows.Forms.Label()
        Me._bnScartaConfezioni = New System.Windows.Forms.Button()
        Me._bnQta = New System.Windows.Forms.Button()
        Me._bnParametriRiordino = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnInserisci = New System.Windows.Forms.Button()
        Me._gbDetails = New System.Windows.Forms.GroupBox()
        Me._chkVisualizzazaSuStatistica = New System.Windows.Forms.CheckBox()
        Me._txtNotes = New System.Windows.Forms.TextBox()
        Me._txtImmagine = New System.Windows.Forms.TextBox()
        Me._lblNotes = New System.Windows.Forms.Label()
        Me._lblImmagine = New System.Windows.Forms.Label()
        Me._bnImmagine = New System.Windows.Forms.Button()
        Me._chkInPromozione = New System.Windows.Forms.CheckBox()
        Me._gbParametri = New System.Windows.Forms.GroupBox()
        Me._chkVenditaLibera = New System.Windows.Forms.CheckBox()
        Me._bnArtFornitore = New System.Windows.Forms.Button()
        Me._txtAgio = New System.Windows.Forms.TextBox()
        Me._txtPrezzoVendita = New System.Windows.Forms.TextBox()
        Me._txtPrezzoAcquisto = New System.Windows.Forms.TextBox()
        Me._lblPrzAcquisto = New System.Windows.Forms.Label()
        Me._lblAgio = New System.Windows.Forms.Label()
        Me._lblPrzVendita = New System.Windows.Forms.Label()
        Me._txtCodFornitore = New System.Windows.Forms.TextBox()
        Me._lblCodFornitore = New System.Windows.Forms.Label()
        Me._gbGeneral = New System.Windows.Forms.GroupBox()
        Me._txtGruppo = New System.Windows.Forms.TextBox()
        Me._txtFornitore = New System.Windows.Forms.TextBox()
        Me._txtCategoria = New System.Windows.Forms.TextBox()
        Me._txtMarca = New System.Windows.Forms.TextBox()
        Me._bnMarca = New System.Windows.Forms.Button()
        Me._txtDesTouchScreen = New System.Windows.Forms.TextBox()
        Me._lblDescrTouch = New System.Windows.Forms.Label()
        Me._bnFornitore = New System.Windows.Forms.Button()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblGruppo = New System.Windows.Forms.Label()
        Me._lblCategoria = New System.Windows.Forms.Label()
        Me._lblMarca = New System.Windows.Forms.Label()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._lblFornitore = New System.Windows.Forms.Label()
        Me._bnCategoria = New System.Windows.Forms.Button()
        Me._bnGruppo = New System.Windows.Forms.Button()
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me._gbBarcode.SuspendLayout()
        Me._gbConfezioni.SuspendLayout()
        Me._gbUnita.SuspendLayout()
        Me._gbGestione.SuspendLayout()
        Me._gbDetails.SuspendLayout()
        Me._gbParametri.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        '_chkGiacenzaImpostabileComposto
        '
        Me._chkGiacenzaImpostabileComposto.AutoSize = True
        Me._chkGiacenzaImpostabileComposto.Enabled = False
        Me._chkGiacenzaImpostabileComposto.Location = New System.Drawing.Point(370, 531)
        Me._chkGiacenzaImpostabileComposto.Name = "_chkGiacenzaImpostabileComposto"
        Me._chkGiacenzaImpostabileComposto.Size = New System.Drawing.Size(177, 17)
        Me._chkGiacenzaImpostabileComposto.TabIndex = 77
        Me._chkGiacenzaImpostabileComposto.Text = "Giacenza Impostabile Composto"
        Me._chkGiacenzaImpostabileComposto.UseVisualStyleBackColor = True
        '
        '_gbBarcode
        '
        Me._gbBarcode.Controls.Add(Me._bnStampaBarcode)
        Me._gbBarcode.Controls.Add(Me._txtCodiceABarre)
        Me._gbBarcode.ForeColor = System.Drawing.Color.White
        Me._gbBarcode.Location = New System.Drawing.Point(12, 172)
        Me._gbBarcode.Name = "_gbBarcode"
        Me._gbBarcode.Size = New System.Drawing.Size(410, 68)
        Me._gbBarcode.TabIndex = 75
        Me._gbBarcode.TabStop = False
        Me._gbBarcode.Text = "Codici a barre"
        '
        '_bnStampaBarcode
        '
        Me._bnStampaBarcode.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnStampaBarcode.ForeColor = System.Drawing.Color.White
        Me._bnStampaBarcode.Location = New System.Drawing.Point(148, 25)
        Me._bnStampaBarcode.Name = "_bnStampaBarcode"
        Me._bnStampaBarcode.Size = New System.Drawing.Size(108, 23)
        Me._bnStampaBarcode.TabIndex = 61
        Me._bnStampaBarcode.Text = "Stampa Barcode"
        Me._bnStampaBarcode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._bnStampaBarcode.UseVisualStyleBackColor = False
        '
        '_txtCodiceABarre
        '
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(12, 27)
        Me._txtCodiceABarre.MaxLength = 20
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(130, 20)
        Me._txtCodiceABarre.TabIndex = 31
        '
        '_chkArticoloComposto
        '
        Me._chkArticoloComposto.AutoSize = True
        Me._chkArticoloComposto.Location = New System.Drawing.Point(370, 516)
        Me._chkArticoloComposto.Name = "_chkArticoloComposto"
        Me._chkArticoloComposto.Size = New System.Drawing.Size(111, 17)
        Me._chkArticoloComposto.TabIndex = 76
        Me._chkArticoloComposto.Text = "Articolo Composto"
        Me._chkArticoloComposto.UseVisualStyleBackColor = True
        '
        '_bnCopiaDa
        '
        Me._bnCopiaDa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCopiaDa.ForeColor = System.Drawing.Color.White
        Me._bnCopiaDa.Location = New System.Drawing.Point(246, 516)
        Me._bnCopiaDa.Name = "_bnCopiaDa"
        Me._bnCopiaDa.Size = New System.Drawing.Size(72, 32)
        Me._bnCopiaDa.TabIndex = 74
        Me._bnCopiaDa.Text = "Copia da..."
        Me._bnCopiaDa.UseVisualStyleBackColor = False
        '
        '_gbConfezioni
        '
        Me._gbConfezioni.Controls.Add(Me._lstConfezione)
        Me._gbConfezioni.Controls.Add(Me._txtQta)
        Me._gbConfezioni.Controls.Add(Me._lblQta)
        Me._gbConfezioni.Controls.Add(Me._bnConfezione)
        Me._gbConfezioni.ForeColor = System.Drawing.Color.White
        Me._gbConfezioni.Location = New System.Drawing.Point(12, 246)
        Me._gbConfezioni.Name = "_gbConfezioni"
        Me._gbConfezioni.Size = New System.Drawing.Size(410, 92)
        Me._gbConfezioni.TabIndex = 66
        Me._gbConfezioni.TabStop = False
        Me._gbConfezioni.Text = "Confezioni"
        '
        '_lstConfezione
        '
        Me._lstConfezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstConfezione.FormattingEnabled = True
        Me._lstConfezione.Location = New System.Drawing.Point(13, 16)
        Me._lstConfezione.Name = "_lstConfezione"
        Me._lstConfezione.Size = New System.Drawing.Size(324, 69)
        Me._lstConfezione.TabIndex = 34
        '
        '_txtQta
        '
        Me._txtQta.BackColor = System.Drawing.Color.White
        Me._txtQta.Enabled = False
        Me._txtQta.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQta.Location = New System.Drawing.Point(345, 65)
        Me._txtQta.Name = "_txtQta"
        Me._txtQta.ReadOnly = True
        Me._txtQta.Size = New System.Drawing.Size(50, 20)
        Me._txtQta.TabIndex = 37
        '
        '_lblQta
        '
        Me._lblQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQta.ForeColor = System.Drawing.Color.White
        Me._lblQta.Location = New System.Drawing.Point(343, 48)
        Me._lblQta.Name = "_lblQta"
        Me._lblQta.Size = New System.Drawing.Size(50, 20)
        Me._lblQta.TabIndex = 36
        Me._lblQta.Text = "Quantità"
        '
        '_bnConfezione
        '
        Me._bnConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnConfezione.ForeColor = System.Drawing.Color.White
        Me._bnConfezione.Location = New System.Drawing.Point(345, 15)
        Me._bnConfezione.Name = "_bnConfezione"
        Me._bnConfezione.Size = New System.Drawing.Size(43, 23)
        Me._bnConfezione.TabIndex = 35
        Me._bnConfezione.Text = "..."
        '
        '_gbUnita
        '
        Me._gbUnita.Controls.Add(Me._cmbUdmAcquisto)
        Me._gbUnita.Controls.Add(Me._cmbUdmVendita)
        Me._gbUnita.Controls.Add(Me._cmbUdmRiordino)
        Me._gbUnita.Controls.Add(Me._lblUdmVendita)
        Me._gbUnita.Controls.Add(Me._lblUdmAcquisto)
        Me._gbUnita.Controls.Add(Me._lblUdmRiordino)
        Me._gbUnita.Controls.Add(Me._txtPeso)
        Me._gbUnita.Controls.Add(Me._lblPeso)
        Me._gbUnita.ForeColor = System.Drawing.Color.White
        Me._gbUnita.Location = New System.Drawing.Point(428, 172)
        Me._gbUnita.Name = "_gbUnita"
        Me._gbUnita.Size = New System.Drawing.Size(224, 166)
        Me._gbUnita.TabIndex = 67
        Me._gbUnita.TabStop = False
        Me._gbUnita.Text = "Unità di Misura"
        '
        '_cmbUdmAcquisto
        '
        Me._cmbUdmAcquisto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUdmAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbUdmAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbUdmAcquisto.Location = New System.Drawing.Point(12, 76)
        Me._cmbUdmAcquisto.Name = "_cmbUdmAcquisto"
        Me._cmbUdmAcquisto.Size = New System.Drawing.Size(100, 21)
        Me._cmbUdmAcquisto.TabIndex = 42
        '
        '_cmbUdmVendita
        '
        Me._cmbUdmVendita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUdmVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbUdmVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbUdmVendita.Location = New System.Drawing.Point(12, 34)
        Me._cmbUdmVendita.Name = "_cmbUdmVendita"
        Me._cmbUdmVendita.Size = New System.Drawing.Size(100, 21)
        Me._cmbUdmVendita.TabIndex = 40
        '
        '_cmbUdmRiordino
        '
        Me._cmbUdmRiordino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUdmRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbUdmRiordino.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbUdmRiordino.Location = New System.Drawing.Point(12, 118)
        Me._cmbUdmRiordino.Name = "_cmbUdmRiordino"
        Me._cmbUdmRiordino.Size = New System.Drawing.Size(100, 21)
        Me._cmbUdmRiordino.TabIndex = 44
        '
        '_lblUdmVendita
        '
        Me._lblUdmVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdmVendita.ForeColor = System.Drawing.Color.White
        Me._lblUdmVendita.Location = New System.Drawing.Point(10, 17)
        Me._lblUdmVendita.Name = "_lblUdmVendita"
        Me._lblUdmVendita.Size = New System.Drawing.Size(148, 20)
        Me._lblUdmVendita.TabIndex = 39
        Me._lblUdmVendita.Text = "Unità misura vendita"
        '
        '_lblUdmAcquisto
        '
        Me._lblUdmAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdmAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblUdmAcquisto.Location = New System.Drawing.Point(10, 59)
        Me._lblUdmAcquisto.Name = "_lblUdmAcquisto"
        Me._lblUdmAcquisto.Size = New System.Drawing.Size(142, 20)
        Me._lblUdmAcquisto.TabIndex = 41
        Me._lblUdmAcquisto.Text = "Unità misura acquisto"
        '
        '_lblUdmRiordino
        '
        Me._lblUdmRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdmRiordino.ForeColor = System.Drawing.Color.White
        Me._lblUdmRiordino.Location = New System.Drawing.Point(10, 101)
        Me._lblUdmRiordino.Name = "_lblUdmRiordino"
        Me._lblUdmRiordino.Size = New System.Drawing.Size(142, 20)
        Me._lblUdmRiordino.TabIndex = 43
        Me._lblUdmRiordino.Text = "Unità misura Riordino"
        '
        '_txtPeso
        '
        Me._txtPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPeso.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPeso.Location = New System.Drawing.Point(158, 76)
        Me._txtPeso.Name = "_txtPeso"
        Me._txtPeso.Size = New System.Drawing.Size(50, 20)
        Me._txtPeso.TabIndex = 46
        '
        '_lblPeso
        '
        Me._lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeso.ForeColor = System.Drawing.Color.White
        Me._lblPeso.Location = New System.Drawing.Point(156, 59)
        Me._lblPeso.Name = "_lblPeso"
        Me._lblPeso.Size = New System.Drawing.Size(50, 20)
        Me._lblPeso.TabIndex = 45
        Me._lblPeso.Text = "Peso"
        '
        '_gbGestione
        '
        Me._gbGestione.Controls.Add(Me._lblDataUltimoAggiornamento)
        Me._gbGestione.Controls.Add(Me._bnScartaConfezioni)
        Me._gbGestione.Controls.Add(Me._bnQta)
        Me._gbGestione.Controls.Add(Me._bnParametriRiordino)
        Me._gbGestione.ForeColor = System.Drawing.Color.White
        Me._gbGestione.Location = New System.Drawing.Point(487, 344)
        Me._gbGestione.Name = "_gbGestione"
        Me._gbGestione.Size = New System.Drawing.Size(167, 160)
        Me._gbGestione.TabIndex = 69
        Me._gbGestione.TabStop = False
        Me._gbGestione.Text = "Gestione"
        '
        '_lblDataUltimoAggiornamento
        '
        Me._lblDataUltimoAggiornamento.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataUltimoAggiornamento.ForeColor = System.Drawing.Color.White
        Me._lblDataUltimoAggiornamento.Location = New System.Drawing.Point(10, 130)
        Me._lblDataUltimoAggiornamento.Name = "_lblDataUltimoAggiornamento"
        Me._lblDataUltimoAggiornamento.Size = New System.Drawing.Size(143, 20)
        Me._lblDataUltimoAggiornamento.TabIndex = 58
        Me._lblDataUltimoAggiornamento.Text = "12/10/2009 10:36:49"
        Me._lblDataUltimoAggiornamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bnScartaConfezioni
        '
        Me._bnScartaConfezioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnScartaConfezioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScartaConfezioni.ForeColor = System.Drawing.Color.White
        Me._bnScartaConfezioni.Location = New System.Drawing.Point(12, 93)
        Me._bnScartaConfezioni.Name = "_bnScartaConfezioni"
        Me._bnScartaConfezioni.Size = New System.Drawing.Size(141, 32)
        Me._bnScartaConfezioni.TabIndex = 57
        Me._bnScartaConfezioni.Text = "Scarta Confezioni"
        Me._bnScartaConfezioni.UseVisualStyleBackColor = False
        '
        '_bnQta
        '
        Me._bnQta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnQta.ForeColor = System.Drawing.Color.White
        Me._bnQta.Location = New System.Drawing.Point(12, 17)
        Me._bnQta.Name = "_bnQta"
        Me._bnQta.Size = New System.Drawing.Size(141, 32)
        Me._bnQta.TabIndex = 55
        Me._bnQta.Text = "Giacenza"
        Me._bnQta.UseVisualStyleBackColor = False
        '
        '_bnParametriRiordino
        '
        Me._bnParametriRiordino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnParametriRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnParametriRiordino.ForeColor = System.Drawing.Color.White
        Me._bnParametriRiordino.Location = New System.Drawing.Point(12, 55)
        Me._bnParametriRiordino.Name = "_bnParametriRiordino"
        Me._bnParametriRiordino.Size = New System.Drawing.Size(141, 32)
        Me._bnParametriRiordino.TabIndex = 56
        Me._bnParametriRiordino.Text = "Parametri Riordino"
        Me._bnParametriRiordino.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(582, 516)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 73
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 516)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 72
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 516)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 71
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(12, 516)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisci.TabIndex = 70
        Me._bnInserisci.Text = "Inserisce"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        '_gbDetails
        '
        Me._gbDetails.Controls.Add(Me._chkVisualizzazaSuStatistica)
        Me._gbDetails.Controls.Add(Me._txtNotes)
        Me._gbDetails.Controls.Add(Me._txtImmagine)
        Me._gbDetails.Controls.Add(Me._lblNotes)
        Me._gbDetails.Controls.Add(Me._lblImmagine)
        Me._gbDetails.Controls.Add(Me._bnImmagine)
        Me._gbDetails.Controls.Add(Me._chkInPromozione)
        Me._gbDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbDetails.ForeColor = System.Drawing.Color.White
        Me._gbDetails.Location = New System.Drawing.Point(12, 344)
        Me._gbDetails.Name = "_gbDetails"
        Me._gbDetails.Size = New System.Drawing.Size(469, 160)
        Me._gbDetails.TabIndex = 68
        Me._gbDetails.TabStop = False
        Me._gbDetails.Text = "Dettagli"
        '
        '_chkVisualizzazaSuStatistica
        '
        Me._chkVisualizzazaSuStatistica.AutoSize = True
        Me._chkVisualizzazaSuStatistica.Location = New System.Drawing.Point(126, 19)
        Me._chkVisualizzazaSuStatistica.Name = "_chkVisualizzazaSuStatistica"
        Me._chkVisualizzazaSuStatistica.Size = New System.Drawing.Size(136, 17)
        Me._chkVisualizzazaSuStatistica.TabIndex = 63
        Me._chkVisualizzazaSuStatistica.Text = "Visualizza su statistiche"
        Me._chkVisualizzazaSuStatistica.UseVisualStyleBackColor = True
        '
        '_txtNotes
        '
        Me._txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNotes.Location = New System.Drawing.Point(10, 100)
        Me._txtNotes.Multiline = True
        Me._txtNotes.Name = "_txtNotes"
        Me._txtNotes.Size = New System.Drawing.Size(400, 50)
        Me._txtNotes.TabIndex = 53
        '
        '_txtImmagine
        '
        Me._txtImmagine.BackColor = System.Drawing.Color.White
        Me._txtImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtImmagine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtImmagine.Location = New System.Drawing.Point(10, 58)
        Me._txtImmagine.Name = "_txtImmagine"
        Me._txtImmagine.ReadOnly = True
        Me._txtImmagine.Size = New System.Drawing.Size(400, 20)
        Me._txtImmagine.TabIndex = 50
        '
        '_lblNotes
        '
        Me._lblNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNotes.ForeColor = System.Drawing.Color.White
        Me._lblNotes.Location = New System.Drawing.Point(10, 83)
        Me._lblNotes.Name = "_lblNotes"
        Me._lblNotes.Size = New System.Drawing.Size(100, 20)
        Me._lblNotes.TabIndex = 52
        Me._lblNotes.Text = "Note"
        '
        '_lblImmagine
        '
        Me._lblImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblImmagine.ForeColor = System.Drawing.Color.White
        Me._lblImmagine.Location = New System.Drawing.Point(10, 41)
        Me._lblImmagine.Name = "_lblImmagine"
        Me._lblImmagine.Size = New System.Drawing.Size(100, 20)
        Me._lblImmagine.TabIndex = 49
        Me._lblImmagine.Text = "Immagine articolo"
        '
        '_bnImmagine
        '
        Me._bnImmagine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnImmagine.ForeColor = System.Drawing.Color.White
        Me._bnImmagine.Location = New System.Drawing.Point(416, 56)
        Me._bnImmagine.Name = "_bnImmagine"
        Me._bnImmagine.Size = New System.Drawing.Size(43, 23)
        Me._bnImmagine.TabIndex = 51
        Me._bnImmagine.Text = "..."
        Me._bnImmagine.UseVisualStyleBackColor = False
        '
        '_chkInPromozione
        '
        Me._chkInPromozione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkInPromozione.ForeColor = System.Drawing.Color.White
        Me._chkInPromozione.Location = New System.Drawing.Point(10, 17)
        Me._chkInPromozione.Name = "_chkInPromozione"
        Me._chkInPromozione.Size = New System.Drawing.Size(100, 20)
        Me._chkInPromozione.TabIndex = 48
        Me._chkInPromozione.Text = "Promozione"
        '
        '_gbParametri
        '
        Me._gbParametri.Controls.Add(Me._chkVenditaLibera)
        Me._gbParametri.Controls.Add(Me._bnArtFornitore)
        Me._gbParametri.Controls.Add(Me._txtAgio)
        Me._gbParametri.Controls.Add(Me._txtPrezzoVendita)
        Me._gbParametri.Controls.Add(Me._txtPrezzoAcquisto)
        Me._gbParametri.Controls.Add(Me._lblPrzAcquisto)
        Me._gbParametri.Controls.Add(Me._lblAgio)
        Me._gbParametri.Controls.Add(Me._lblPrzVendita)
        Me._gbParametri.Controls.Add(Me._txtCodFornitore)
        Me._gbParametri.Controls.Add(Me._lblCodFornitore)
        Me._gbParametri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbParametri.ForeColor = System.Drawing.Color.White
        Me._gbParametri.Location = New System.Drawing.Point(430, 13)
        Me._gbParametri.Name = "_gbParametri"
        Me._gbParametri.Size = New System.Drawing.Size(224, 153)
        Me._gbParametri.TabIndex = 65
        Me._gbParametri.TabStop = False
        Me._gbParametri.Text = "Parametri"
        '
        '_chkVenditaLibera
        '
        Me._chkVenditaLibera.Location = New System.Drawing.Point(13, 118)
        Me._chkVenditaLibera.Name = "_chkVenditaLibera"
        Me._chkVenditaLibera.Size = New System.Drawing.Size(200, 20)
        Me._chkVenditaLibera.TabIndex = 29
        Me._chkVenditaLibera.Text = "Impostazione prezzo in vendita"
        Me._chkVenditaLibera.UseVisualStyleBackColor = True
        '
        '_bnArtFornitore
        '
        Me._bnArtFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnArtFornitore.Enabled = False
        Me._bnArtFornitore.ForeColor = System.Drawing.Color.White
        Me._bnArtFornitore.Location = New System.Drawing.Point(138, 32)
        Me._bnArtFornitore.Name = "_bnArtFornitore"
        Me._bnArtFornitore.Size = New System.Drawing.Size(43, 23)
        Me._bnArtFornitore.TabIndex = 22
        Me._bnArtFornitore.Text = "..."
        Me._bnArtFornitore.UseVisualStyleBackColor = False
        '
        '_txtAgio
        '
        Me._txtAgio.BackColor = System.Drawing.Color.White
        Me._txtAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAgio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAgio.Location = New System.Drawing.Point(90, 76)
        Me._txtAgio.Name = "_txtAgio"
        Me._txtAgio.ReadOnly = True
        Me._txtAgio.Size = New System.Drawing.Size(40, 20)
        Me._txtAgio.TabIndex = 26
        '
        '_txtPrezzoVendita
        '
        Me._txtPrezzoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrezzoVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoVendita.Location = New System.Drawing.Point(12, 76)
        Me._txtPrezzoVendita.Name = "_txtPrezzoVendita"
        Me._txtPrezzoVendita.Size = New System.Drawing.Size(72, 20)
        Me._txtPrezzoVendita.TabIndex = 24
        '
        '_txtPrezzoAcquisto
        '
        Me._txtPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrezzoAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoAcquisto.Location = New System.Drawing.Point(136, 76)
        Me._txtPrezzoAcquisto.Name = "_txtPrezzoAcquisto"
        Me._txtPrezzoAcquisto.Size = New System.Drawing.Size(72, 20)
        Me._txtPrezzoAcquisto.TabIndex = 28
        '
        '_lblPrzAcquisto
        '
        Me._lblPrzAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblPrzAcquisto.Location = New System.Drawing.Point(134, 59)
        Me._lblPrzAcquisto.Name = "_lblPrzAcquisto"
        Me._lblPrzAcquisto.Size = New System.Drawing.Size(76, 20)
        Me._lblPrzAcquisto.TabIndex = 27
        Me._lblPrzAcquisto.Text = "Prz. acquisto"
        '
        '_lblAgio
        '
        Me._lblAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgio.ForeColor = System.Drawing.Color.White
        Me._lblAgio.Location = New System.Drawing.Point(88, 59)
        Me._lblAgio.Name = "_lblAgio"
        Me._lblAgio.Size = New System.Drawing.Size(50, 20)
        Me._lblAgio.TabIndex = 25
        Me._lblAgio.Text = "AGIO"
        '
        '_lblPrzVendita
        '
        Me._lblPrzVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzVendita.ForeColor = System.Drawing.Color.White
        Me._lblPrzVendita.Location = New System.Drawing.Point(10, 59)
        Me._lblPrzVendita.Name = "_lblPrzVendita"
        Me._lblPrzVendita.Size = New System.Drawing.Size(64, 20)
        Me._lblPrzVendita.TabIndex = 23
        Me._lblPrzVendita.Text = "Prz. vendita"
        '
        '_txtCodFornitore
        '
        Me._txtCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodFornitore.Location = New System.Drawing.Point(12, 34)
        Me._txtCodFornitore.Name = "_txtCodFornitore"
        Me._txtCodFornitore.Size = New System.Drawing.Size(120, 20)
        Me._txtCodFornitore.TabIndex = 21
        '
        '_lblCodFornitore
        '
        Me._lblCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodFornitore.Location = New System.Drawing.Point(10, 17)
        Me._lblCodFornitore.Name = "_lblCodFornitore"
        Me._lblCodFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFornitore.TabIndex = 20
        Me._lblCodFornitore.Text = "Codice fornitore"
        '
        '_gbGeneral
        '
        Me._gbGeneral.Controls.Add(Me._txtGruppo)
        Me._gbGeneral.Controls.Add(Me._txtFornitore)
        Me._gbGeneral.Controls.Add(Me._txtCategoria)
        Me._gbGeneral.Controls.Add(Me._txtMarca)
        Me._gbGeneral.Controls.Add(Me._bnMarca)
        Me._gbGeneral.Controls.Add(Me._txtDesTouchScreen)
        Me._gbGeneral.Controls.Add(Me._lblDescrTouch)
        Me._gbGeneral.Controls.Add(Me._bnFornitore)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblGruppo)
        Me._gbGeneral.Controls.Add(Me._lblCategoria)
        Me._gbGeneral.Controls.Add(Me._lblMarca)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblFornitore)
        Me._gbGeneral.Controls.Add(Me._bnCategoria)
        Me._gbGeneral.Controls.Add(Me._bnGruppo)
        Me._gbGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(12, 13)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(410, 153)
        Me._gbGeneral.TabIndex = 64
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Generale"
        '
        '_txtGruppo
        '
        Me._txtGruppo.BackColor = System.Drawing.Color.White
        Me._txtGruppo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGruppo.Location = New System.Drawing.Point(218, 76)
        Me._txtGruppo.MaxLength = 200
        Me._txtGruppo.Name = "_txtGruppo"
        Me._txtGruppo.ReadOnly = True
        Me._txtGruppo.Size = New System.Drawing.Size(130, 20)
        Me._txtGruppo.TabIndex = 11
        Me._txtGruppo.Visible = False
        '
        '_txtFornitore
        '
        Me._txtFornitore.BackColor = System.Drawing.Color.White
        Me._txtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtFornitore.Location = New System.Drawing.Point(218, 118)
        Me._txtFornitore.MaxLength = 100
        Me._txtFornitore.Name = "_txtFornitore"
        Me._txtFornitore.ReadOnly = True
        Me._txtFornitore.Size = New System.Drawing.Size(130, 20)
        Me._txtFornitore.TabIndex = 17
        '
        '_txtCategoria
        '
        Me._txtCategoria.BackColor = System.Drawing.Color.White
        Me._txtCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCategoria.Location = New System.Drawing.Point(12, 118)
        Me._txtCategoria.MaxLength = 50
        Me._txtCategoria.Name = "_txtCategoria"
        Me._txtCategoria.ReadOnly = True
        Me._txtCategoria.Size = New System.Drawing.Size(130, 20)
        Me._txtCategoria.TabIndex = 14
        '
        '_txtMarca
        '
        Me._txtMarca.BackColor = System.Drawing.Color.White
        Me._txtMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMarca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMarca.Location = New System.Drawing.Point(12, 76)
        Me._txtMarca.MaxLength = 10
        Me._txtMarca.Name = "_txtMarca"
        Me._txtMarca.ReadOnly = True
        Me._txtMarca.Size = New System.Drawing.Size(130, 20)
        Me._txtMarca.TabIndex = 8
        '
        '_bnMarca
        '
        Me._bnMarca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMarca.ForeColor = System.Drawing.Color.White
        Me._bnMarca.Location = New System.Drawing.Point(148, 74)
        Me._bnMarca.Name = "_bnMarca"
        Me._bnMarca.Size = New System.Drawing.Size(43, 23)
        Me._bnMarca.TabIndex = 9
        Me._bnMarca.Text = "..."
        Me._bnMarca.UseVisualStyleBackColor = False
        '
        '_txtDesTouchScreen
        '
        Me._txtDesTouchScreen.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDesTouchScreen.Location = New System.Drawing.Point(218, 34)
        Me._txtDesTouchScreen.MaxLength = 20
        Me._txtDesTouchScreen.Name = "_txtDesTouchScreen"
        Me._txtDesTouchScreen.Size = New System.Drawing.Size(176, 20)
        Me._txtDesTouchScreen.TabIndex = 6
        Me._txtDesTouchScreen.Visible = False
        '
        '_lblDescrTouch
        '
        Me._lblDescrTouch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescrTouch.ForeColor = System.Drawing.Color.White
        Me._lblDescrTouch.Location = New System.Drawing.Point(216, 17)
        Me._lblDescrTouch.Name = "_lblDescrTouch"
        Me._lblDescrTouch.Size = New System.Drawing.Size(150, 20)
        Me._lblDescrTouch.TabIndex = 5
        Me._lblDescrTouch.Text = "Descrizione  per touch screen"
        Me._lblDescrTouch.Visible = False
        '
        '_bnFornitore
        '
        Me._bnFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnFornitore.ForeColor = System.Drawing.Color.White
        Me._bnFornitore.Location = New System.Drawing.Point(354, 116)
        Me._bnFornitore.Name = "_bnFornitore"
        Me._bnFornitore.Size = New System.Drawing.Size(43, 23)
        Me._bnFornitore.TabIndex = 18
        Me._bnFornitore.Text = "..."
        Me._bnFornitore.UseVisualStyleBackColor = False
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 34)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(200, 20)
        Me._txtDenominazione.TabIndex = 3
        '
        '_lblGruppo
        '
        Me._lblGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGruppo.ForeColor = System.Drawing.Color.White
        Me._lblGruppo.Location = New System.Drawing.Point(216, 59)
        Me._lblGruppo.Name = "_lblGruppo"
        Me._lblGruppo.Size = New System.Drawing.Size(160, 13)
        Me._lblGruppo.TabIndex = 10
        Me._lblGruppo.Text = "Gruppo merceologico"
        Me._lblGruppo.Visible = False
        '
        '_lblCategoria
        '
        Me._lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCategoria.ForeColor = System.Drawing.Color.White
        Me._lblCategoria.Location = New System.Drawing.Point(10, 101)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(100, 20)
        Me._lblCategoria.TabIndex = 13
        Me._lblCategoria.Text = "Categoria"
        '
        '_lblMarca
        '
        Me._lblMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMarca.ForeColor = System.Drawing.Color.White
        Me._lblMarca.Location = New System.Drawing.Point(10, 59)
        Me._lblMarca.Name = "_lblMarca"
        Me._lblMarca.Size = New System.Drawing.Size(100, 20)
        Me._lblMarca.TabIndex = 7
        Me._lblMarca.Text = "Marca"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 17)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 2
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblFornitore
        '
        Me._lblFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFornitore.ForeColor = System.Drawing.Color.White
        Me._lblFornitore.Location = New System.Drawing.Point(216, 101)
        Me._lblFornitore.Name = "_lblFornitore"
        Me._lblFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblFornitore.TabIndex = 16
        Me._lblFornitore.Text = "Fornitore abituale"
        '
        '_bnCategoria
        '
        Me._bnCategoria.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCategoria.ForeColor = System.Drawing.Color.White
        Me._bnCategoria.Location = New System.Drawing.Point(148, 116)
        Me._bnCategoria.Name = "_bnCategoria"
        Me._bnCategoria.Size = New System.Drawing.Size(43, 23)
        Me._bnCategoria.TabIndex = 15
        Me._bnCategoria.Text = "..."
        Me._bnCategoria.UseVisualStyleBackColor = False
        '
        '_bnGruppo
        '
        Me._bnGruppo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGruppo.ForeColor = System.Drawing.Color.White
        Me._bnGruppo.Location = New System.Drawing.Point(354, 73)
        Me._bnGruppo.Name = "_bnGruppo"
        Me._bnGruppo.Size = New System.Drawing.Size(43, 23)
        Me._bnGruppo.TabIndex = 12
        Me._bnGruppo.Text = "..."
        Me._bnGruppo.UseVisualStyleBackColor = False
        Me._bnGruppo.Visible = False
        '
        '_OpenFile
        '
        Me._OpenFile.RestoreDirectory = True
        Me._OpenFile.Title = "Seleziona"
        '
        'A030_ArticoliAnagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(670, 561)
        Me.Controls.Add(Me._chkGiacenzaImpostabileComposto)
        Me.Controls.Add(Me._gbBarcode)
        Me.Controls.Add(Me._chkArticoloComposto)
        Me.Controls.Add(Me._bnCopiaDa)
        Me.Controls.Add(Me._gbConfezioni)
        Me.Controls.Add(Me._gbUnita)
        Me.Controls.Add(Me._gbGestione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me._gbDetails)
        Me.Controls.Add(Me._gbParametri)
        Me.Controls.Add(Me._gbGeneral)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = Retail.A030_ArticoliAnagrafica.NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbBarcode.ResumeLayout(False)
        Me._gbBarcode.PerformLayout()
        Me._gbConfezioni.ResumeLayout(False)
        Me._gbConfezioni.PerformLayout()
        Me._gbUnita.ResumeLayout(False)
        Me._gbUnita.PerformLayout()
        Me._gbGestione.ResumeLayout(False)
        Me._gbDetails.ResumeLayout(False)
        Me._gbDetails.PerformLayout()
        Me._gbParametri.ResumeLayout(False)
        Me._gbParametri.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
