Partial Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    Friend WithEvents _rbAttestati As System.Windows.Forms.RadioButton
    Friend WithEvents _rbFatture As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._rbAttestati = New System.Windows.Forms.RadioButton()
        Me._rbFatture = New System.Windows.Forms.RadioButton()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnEscludiDdt = New System.Windows.Forms.Button()
        Me._bnRegistra = New System.Windows.Forms.Button()
        Me._gridDdt = New System.Windows.Forms.DataGrid()
        Me._gbTotaleFattura = New System.Windows.Forms.GroupBox()
        Me._txtTotaleFattura = New System.Windows.Forms.TextBox()
        Me._gbTipoStampa = New System.Windows.Forms.GroupBox()
        Me._rbSemplificata = New System.Windows.Forms.RadioButton()
        Me._rbDettagliata = New System.Windows.Forms.RadioButton()
        Me._gbPeriodo = New System.Windows.Forms.GroupBox()
        Me._bnQuery = New System.Windows.Forms.Button()
        Me._chkEsclusi = New System.Windows.Forms.CheckBox()
        Me._dtpAlladata = New System.Windows.Forms.DateTimePicker()
        Me._dtpDalladata = New System.Windows.Forms.DateTimePicker()
        Me._lblAlla = New System.Windows.Forms.Label()
        Me._lblAnalizzzaDalla = New System.Windows.Forms.Label()
        Me._gbAnaCliente = New System.Windows.Forms.GroupBox()
        Me._bnRicProdotto = New System.Windows.Forms.Button()
        Me._txtComune = New System.Windows.Forms.TextBox()
        Me._txtCap = New System.Windows.Forms.TextBox()
        Me._lblCap = New System.Windows.Forms.Label()
        Me._txtFrazione = New System.Windows.Forms.TextBox()
        Me._lblFrazione = New System.Windows.Forms.Label()
        Me._txtCodFiscale = New System.Windows.Forms.TextBox()
        Me._lblCodFiscale = New System.Windows.Forms.Label()
        Me._txtIva = New System.Windows.Forms.TextBox()
        Me._lblIva = New System.Windows.Forms.Label()
        Me._lblComune = New System.Windows.Forms.Label()
        Me._txtVia = New System.Windows.Forms.TextBox()
        Me._lblVia = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._txtCodCliente = New System.Windows.Forms.TextBox()
        Me._lblCodice = New System.Windows.Forms.Label()
        CType(Me._gridDdt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbTotaleFattura.SuspendLayout()
        Me._gbTipoStampa.SuspendLayout()
        Me._gbPeriodo.SuspendLayout()
        Me._gbAnaCliente.SuspendLayout()
        Me.SuspendLayout()
        '
        '_rbAttestati
        '
        Me._rbAttestati.AutoSize = True
        Me._rbAttestati.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbAttestati.ForeColor = System.Drawing.Color.White
        Me._rbAttestati.Location = New System.Drawing.Point(373, 367)
        Me._rbAttestati.Name = "_rbAttestati"
        Me._rbAttestati.Size = New System.Drawing.Size(112, 17)
        Me._rbAttestati.TabIndex = 75
        Me._rbAttestati.Text = "Attestati di vendita"
        Me._rbAttestati.UseVisualStyleBackColor = False
        '
        '_rbFatture
        '
        Me._rbFatture.AutoSize = True
        Me._rbFatture.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbFatture.Checked = True
        Me._rbFatture.ForeColor = System.Drawing.Color.White
        Me._rbFatture.Location = New System.Drawing.Point(282, 367)
        Me._rbFatture.Name = "_rbFatture"
        Me._rbFatture.Size = New System.Drawing.Size(58, 17)
        Me._rbFatture.TabIndex = 74
        Me._rbFatture.TabStop = True
        Me._rbFatture.Text = "Fatture"
        Me._rbFatture.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(664, 359)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 73
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnEscludiDdt
        '
        Me._bnEscludiDdt.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEscludiDdt.Enabled = False
        Me._bnEscludiDdt.ForeColor = System.Drawing.Color.White
        Me._bnEscludiDdt.Location = New System.Drawing.Point(90, 359)
        Me._bnEscludiDdt.Name = "_bnEscludiDdt"
        Me._bnEscludiDdt.Size = New System.Drawing.Size(86, 32)
        Me._bnEscludiDdt.TabIndex = 72
        Me._bnEscludiDdt.Text = "Escludi DOC"
        Me._bnEscludiDdt.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(12, 359)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(72, 32)
        Me._bnRegistra.TabIndex = 71
        Me._bnRegistra.Text = "Registra"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        '_gridDdt
        '
        Me._gridDdt.CaptionVisible = False
        Me._gridDdt.DataMember = ""
        Me._gridDdt.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDdt.Location = New System.Drawing.Point(12, 225)
        Me._gridDdt.Name = "_gridDdt"
        Me._gridDdt.ReadOnly = True
        Me._gridDdt.Size = New System.Drawing.Size(602, 119)
        Me._gridDdt.TabIndex = 70
        '
        '_gbTotaleFattura
        '
        Me._gbTotaleFattura.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbTotaleFattura.Controls.Add(Me._txtTotaleFattura)
        Me._gbTotaleFattura.ForeColor = System.Drawing.Color.White
        Me._gbTotaleFattura.Location = New System.Drawing.Point(624, 296)
        Me._gbTotaleFattura.Name = "_gbTotaleFattura"
        Me._gbTotaleFattura.Size = New System.Drawing.Size(112, 48)
        Me._gbTotaleFattura.TabIndex = 69
        Me._gbTotaleFattura.TabStop = False
        Me._gbTotaleFattura.Text = "Totale fattura: "
        '
        '_txtTotaleFattura
        '
        Me._txtTotaleFattura.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotaleFattura.Location = New System.Drawing.Point(10, 19)
        Me._txtTotaleFattura.Name = "_txtTotaleFattura"
        Me._txtTotaleFattura.ReadOnly = True
        Me._txtTotaleFattura.Size = New System.Drawing.Size(88, 20)
        Me._txtTotaleFattura.TabIndex = 19
        Me._txtTotaleFattura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_gbTipoStampa
        '
        Me._gbTipoStampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbTipoStampa.Controls.Add(Me._rbSemplificata)
        Me._gbTipoStampa.Controls.Add(Me._rbDettagliata)
        Me._gbTipoStampa.ForeColor = System.Drawing.Color.White
        Me._gbTipoStampa.Location = New System.Drawing.Point(624, 225)
        Me._gbTipoStampa.Name = "_gbTipoStampa"
        Me._gbTipoStampa.Size = New System.Drawing.Size(112, 65)
        Me._gbTipoStampa.TabIndex = 68
        Me._gbTipoStampa.TabStop = False
        Me._gbTipoStampa.Text = "Tipo Stampa: "
        '
        '_rbSemplificata
        '
        Me._rbSemplificata.AutoSize = True
        Me._rbSemplificata.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbSemplificata.ForeColor = System.Drawing.Color.White
        Me._rbSemplificata.Location = New System.Drawing.Point(10, 40)
        Me._rbSemplificata.Name = "_rbSemplificata"
        Me._rbSemplificata.Size = New System.Drawing.Size(82, 17)
        Me._rbSemplificata.TabIndex = 7
        Me._rbSemplificata.Text = "Semplificata"
        Me._rbSemplificata.UseVisualStyleBackColor = False
        '
        '_rbDettagliata
        '
        Me._rbDettagliata.AutoSize = True
        Me._rbDettagliata.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbDettagliata.Checked = True
        Me._rbDettagliata.ForeColor = System.Drawing.Color.White
        Me._rbDettagliata.Location = New System.Drawing.Point(10, 17)
        Me._rbDettagliata.Name = "_rbDettagliata"
        Me._rbDettagliata.Size = New System.Drawing.Size(76, 17)
        Me._rbDettagliata.TabIndex = 6
        Me._rbDettagliata.TabStop = True
        Me._rbDettagliata.Text = "Dettagliata"
        Me._rbDettagliata.UseVisualStyleBackColor = False
        '
        '_gbPeriodo
        '
        Me._gbPeriodo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbPeriodo.Controls.Add(Me._bnQuery)
        Me._gbPeriodo.Controls.Add(Me._chkEsclusi)
        Me._gbPeriodo.Controls.Add(Me._dtpAlladata)
        Me._gbPeriodo.Controls.Add(Me._dtpDalladata)
        Me._gbPeriodo.Controls.Add(Me._lblAlla)
        Me._gbPeriodo.Controls.Add(Me._lblAnalizzzaDalla)
        Me._gbPeriodo.ForeColor = System.Drawing.Color.White
        Me._gbPeriodo.Location = New System.Drawing.Point(12, 170)
        Me._gbPeriodo.Name = "_gbPeriodo"
        Me._gbPeriodo.Size = New System.Drawing.Size(724, 49)
        Me._gbPeriodo.TabIndex = 67
        Me._gbPeriodo.TabStop = False
        Me._gbPeriodo.Text = "Periodo Considerato: "
        '
        '_bnQuery
        '
        Me._bnQuery.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnQuery.ForeColor = System.Drawing.Color.White
        Me._bnQuery.Location = New System.Drawing.Point(612, 12)
        Me._bnQuery.Name = "_bnQuery"
        Me._bnQuery.Size = New System.Drawing.Size(72, 32)
        Me._bnQuery.TabIndex = 61
        Me._bnQuery.Text = "Visualizza"
        Me._bnQuery.UseVisualStyleBackColor = False
        '
        '_chkEsclusi
        '
        Me._chkEsclusi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkEsclusi.ForeColor = System.Drawing.Color.White
        Me._chkEsclusi.Location = New System.Drawing.Point(539, 18)
        Me._chkEsclusi.Name = "_chkEsclusi"
        Me._chkEsclusi.Size = New System.Drawing.Size(70, 20)
        Me._chkEsclusi.TabIndex = 12
        Me._chkEsclusi.Text = "Esclusi"
        Me._chkEsclusi.UseVisualStyleBackColor = False
        '
        '_dtpAlladata
        '
        Me._dtpAlladata.Location = New System.Drawing.Point(361, 19)
        Me._dtpAlladata.Name = "_dtpAlladata"
        Me._dtpAlladata.Size = New System.Drawing.Size(172, 20)
        Me._dtpAlladata.TabIndex = 11
        '
        '_dtpDalladata
        '
        Me._dtpDalladata.Location = New System.Drawing.Point(118, 19)
        Me._dtpDalladata.Name = "_dtpDalladata"
        Me._dtpDalladata.Size = New System.Drawing.Size(172, 20)
        Me._dtpDalladata.TabIndex = 9
        '
        '_lblAlla
        '
        Me._lblAlla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAlla.ForeColor = System.Drawing.Color.White
        Me._lblAlla.Location = New System.Drawing.Point(298, 21)
        Me._lblAlla.Name = "_lblAlla"
        Me._lblAlla.Size = New System.Drawing.Size(73, 20)
        Me._lblAlla.TabIndex = 10
        Me._lblAlla.Text = "Alla Data"
        '
        '_lblAnalizzzaDalla
        '
        Me._lblAnalizzzaDalla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAnalizzzaDalla.ForeColor = System.Drawing.Color.White
        Me._lblAnalizzzaDalla.Location = New System.Drawing.Point(10, 21)
        Me._lblAnalizzzaDalla.Name = "_lblAnalizzzaDalla"
        Me._lblAnalizzzaDalla.Size = New System.Drawing.Size(110, 20)
        Me._lblAnalizzzaDalla.TabIndex = 8
        Me._lblAnalizzzaDalla.Text = "Analizza dalla data"
        '
        '_gbAnaCliente
        '
        Me._gbAnaCliente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbAnaCliente.Controls.Add(Me._bnRicProdotto)
        Me._gbAnaCliente.Controls.Add(Me._txtComune)
        Me._gbAnaCliente.Controls.Add(Me._txtCap)
        Me._gbAnaCliente.Controls.Add(Me._lblCap)
        Me._gbAnaCliente.Controls.Add(Me._txtFrazione)
        Me._gbAnaCliente.Controls.Add(Me._lblFrazione)
        Me._gbAnaCliente.Controls.Add(Me._txtCodFiscale)
        Me._gbAnaCliente.Controls.Add(Me._lblCodFiscale)
        Me._gbAnaCliente.Controls.Add(Me._txtIva)
        Me._gbAnaCliente.Controls.Add(Me._lblIva)
        Me._gbAnaCliente.Controls.Add(Me._lblComune)
        Me._gbAnaCliente.Controls.Add(Me._txtVia)
        Me._gbAnaCliente.Controls.Add(Me._lblVia)
        Me._gbAnaCliente.Controls.Add(Me._txtDenominazione)
        Me._gbAnaCliente.Controls.Add(Me._lblDenominazione)
        Me._gbAnaCliente.Controls.Add(Me._txtCodCliente)
        Me._gbAnaCliente.Controls.Add(Me._lblCodice)
        Me._gbAnaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbAnaCliente.ForeColor = System.Drawing.Color.White
        Me._gbAnaCliente.Location = New System.Drawing.Point(12, 12)
        Me._gbAnaCliente.Name = "_gbAnaCliente"
        Me._gbAnaCliente.Size = New System.Drawing.Size(724, 152)
        Me._gbAnaCliente.TabIndex = 66
        Me._gbAnaCliente.TabStop = False
        Me._gbAnaCliente.Text = "Anagrafica cliente: "
        '
        '_bnRicProdotto
        '
        Me._bnRicProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRicProdotto.ForeColor = System.Drawing.Color.White
        Me._bnRicProdotto.Location = New System.Drawing.Point(120, 32)
        Me._bnRicProdotto.Name = "_bnRicProdotto"
        Me._bnRicProdotto.Size = New System.Drawing.Size(40, 26)
        Me._bnRicProdotto.TabIndex = 34
        Me._bnRicProdotto.Text = "..."
        '
        '_txtComune
        '
        Me._txtComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtComune.Location = New System.Drawing.Point(269, 120)
        Me._txtComune.Name = "_txtComune"
        Me._txtComune.Size = New System.Drawing.Size(194, 20)
        Me._txtComune.TabIndex = 33
        '
        '_txtCap
        '
        Me._txtCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCap.Location = New System.Drawing.Point(609, 119)
        Me._txtCap.Name = "_txtCap"
        Me._txtCap.Size = New System.Drawing.Size(100, 20)
        Me._txtCap.TabIndex = 30
        '
        '_lblCap
        '
        Me._lblCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCap.Location = New System.Drawing.Point(607, 102)
        Me._lblCap.Name = "_lblCap"
        Me._lblCap.Size = New System.Drawing.Size(100, 20)
        Me._lblCap.TabIndex = 29
        Me._lblCap.Text = "C.A.P."
        '
        '_txtFrazione
        '
        Me._txtFrazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFrazione.Location = New System.Drawing.Point(473, 119)
        Me._txtFrazione.Name = "_txtFrazione"
        Me._txtFrazione.Size = New System.Drawing.Size(128, 20)
        Me._txtFrazione.TabIndex = 28
        '
        '_lblFrazione
        '
        Me._lblFrazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrazione.Location = New System.Drawing.Point(471, 102)
        Me._lblFrazione.Name = "_lblFrazione"
        Me._lblFrazione.Size = New System.Drawing.Size(100, 20)
        Me._lblFrazione.TabIndex = 27
        Me._lblFrazione.Text = "Provincia"
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(536, 77)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(173, 20)
        Me._txtCodFiscale.TabIndex = 22
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(534, 60)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 21
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        Me._txtIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtIva.Location = New System.Drawing.Point(363, 77)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(167, 20)
        Me._txtIva.TabIndex = 20
        '
        '_lblIva
        '
        Me._lblIva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(361, 60)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 19
        Me._lblIva.Text = "Partita IVA"
        '
        '_lblComune
        '
        Me._lblComune.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(267, 102)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(91, 20)
        Me._lblComune.TabIndex = 25
        Me._lblComune.Text = "Comune"
        '
        '_txtVia
        '
        Me._txtVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(12, 120)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(250, 20)
        Me._txtVia.TabIndex = 24
        '
        '_lblVia
        '
        Me._lblVia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 102)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 23
        Me._lblVia.Text = "Via"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 77)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(345, 20)
        Me._txtDenominazione.TabIndex = 18
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 60)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(150, 20)
        Me._lblDenominazione.TabIndex = 17
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_txtCodCliente
        '
        Me._txtCodCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodCliente.Location = New System.Drawing.Point(12, 35)
        Me._txtCodCliente.Name = "_txtCodCliente"
        Me._txtCodCliente.Size = New System.Drawing.Size(100, 20)
        Me._txtCodCliente.TabIndex = 16
        '
        '_lblCodice
        '
        Me._lblCodice.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(10, 18)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 15
        Me._lblCodice.Text = "Codice"
        '
        'A131_FatturazioneDifferita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(750, 405)
        Me.Controls.Add(Me._rbAttestati)
        Me.Controls.Add(Me._rbFatture)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnEscludiDdt)
        Me.Controls.Add(Me._bnRegistra)
        Me.Controls.Add(Me._gridDdt)
        Me.Controls.Add(Me._gbTotaleFattura)
        Me.Controls.Add(Me._gbTipoStampa)
        Me.Controls.Add(Me._gbPeriodo)
        Me.Controls.Add(Me._gbAnaCliente)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A131_FatturazioneDifferita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridDdt, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbTotaleFattura.ResumeLayout(False)
        Me._gbTotaleFattura.PerformLayout()
        Me._gbTipoStampa.ResumeLayout(False)
        Me._gbTipoStampa.PerformLayout()
        Me._gbPeriodo.ResumeLayout(False)
        Me._gbAnaCliente.ResumeLayout(False)
        Me._gbAnaCliente.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
