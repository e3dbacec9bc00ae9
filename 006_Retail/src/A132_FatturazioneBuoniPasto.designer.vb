<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A132_FatturazioneBuoniPasto
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gridBuoni = New System.Windows.Forms.DataGrid
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRegistra = New System.Windows.Forms.Button
        Me._gbTotaleFattura = New System.Windows.Forms.GroupBox
        Me._txtTotaleFattura = New System.Windows.Forms.TextBox
        Me._gbTipoStampa = New System.Windows.Forms.GroupBox
        Me._rbSemplificata = New System.Windows.Forms.RadioButton
        Me._rbDettagliata = New System.Windows.Forms.RadioButton
        Me._gbPeriodo = New System.Windows.Forms.GroupBox
        Me._bnQuery = New System.Windows.Forms.Button
        Me._dtpAlladata = New System.Windows.Forms.DateTimePicker
        Me._dtpDalladata = New System.Windows.Forms.DateTimePicker
        Me._lblAlla = New System.Windows.Forms.Label
        Me._lblAnalizzzaDalla = New System.Windows.Forms.Label
        Me._gbAnaCliente = New System.Windows.Forms.GroupBox
        Me._txtComune = New System.Windows.Forms.TextBox
        Me._lblComune = New System.Windows.Forms.Label
        Me._txtAliqMaggiorazione = New System.Windows.Forms.TextBox
        Me._txtAliqSconto = New System.Windows.Forms.TextBox
        Me._lblAliqMaggiorazione = New System.Windows.Forms.Label
        Me._lblAliqSconto = New System.Windows.Forms.Label
        Me._txtMaggiorazione = New System.Windows.Forms.TextBox
        Me._txtSconto = New System.Windows.Forms.TextBox
        Me._lblMaggiorazione = New System.Windows.Forms.Label
        Me._lblSconto = New System.Windows.Forms.Label
        Me._bnRicEmettitore = New System.Windows.Forms.Button
        Me._txtCodFiscale = New System.Windows.Forms.TextBox
        Me._lblCodFiscale = New System.Windows.Forms.Label
        Me._txtIva = New System.Windows.Forms.TextBox
        Me._lblIva = New System.Windows.Forms.Label
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._lblVia = New System.Windows.Forms.Label
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._txtCodEmittente = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        CType(Me._gridBuoni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbTotaleFattura.SuspendLayout()
        Me._gbTipoStampa.SuspendLayout()
        Me._gbPeriodo.SuspendLayout()
        Me._gbAnaCliente.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gridBuoni
        '
        Me._gridBuoni.CaptionVisible = False
        Me._gridBuoni.DataMember = ""
        Me._gridBuoni.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridBuoni.Location = New System.Drawing.Point(12, 225)
        Me._gridBuoni.Name = "_gridBuoni"
        Me._gridBuoni.ReadOnly = True
        Me._gridBuoni.Size = New System.Drawing.Size(602, 172)
        Me._gridBuoni.TabIndex = 68
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(664, 420)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 70
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(12, 420)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(72, 32)
        Me._bnRegistra.TabIndex = 69
        Me._bnRegistra.Text = "Registra"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        '_gbTotaleFattura
        '
        Me._gbTotaleFattura.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbTotaleFattura.Controls.Add(Me._txtTotaleFattura)
        Me._gbTotaleFattura.ForeColor = System.Drawing.Color.White
        Me._gbTotaleFattura.Location = New System.Drawing.Point(624, 328)
        Me._gbTotaleFattura.Name = "_gbTotaleFattura"
        Me._gbTotaleFattura.Size = New System.Drawing.Size(112, 69)
        Me._gbTotaleFattura.TabIndex = 67
        Me._gbTotaleFattura.TabStop = False
        Me._gbTotaleFattura.Text = "Totale fattura: "
        '
        '_txtTotaleFattura
        '
        Me._txtTotaleFattura.BackColor = System.Drawing.Color.White
        Me._txtTotaleFattura.Location = New System.Drawing.Point(10, 24)
        Me._txtTotaleFattura.Name = "_txtTotaleFattura"
        Me._txtTotaleFattura.ReadOnly = True
        Me._txtTotaleFattura.Size = New System.Drawing.Size(88, 20)
        Me._txtTotaleFattura.TabIndex = 19
        Me._txtTotaleFattura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_gbTipoStampa
        '
        Me._gbTipoStampa.Controls.Add(Me._rbSemplificata)
        Me._gbTipoStampa.Controls.Add(Me._rbDettagliata)
        Me._gbTipoStampa.ForeColor = System.Drawing.Color.White
        Me._gbTipoStampa.Location = New System.Drawing.Point(624, 225)
        Me._gbTipoStampa.Name = "_gbTipoStampa"
        Me._gbTipoStampa.Size = New System.Drawing.Size(112, 97)
        Me._gbTipoStampa.TabIndex = 66
        Me._gbTipoStampa.TabStop = False
        Me._gbTipoStampa.Text = "Tipo Stampa: "
        '
        '_rbSemplificata
        '
        Me._rbSemplificata.AutoSize = True
        Me._rbSemplificata.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbSemplificata.ForeColor = System.Drawing.Color.White
        Me._rbSemplificata.Location = New System.Drawing.Point(10, 57)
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
        Me._rbDettagliata.Location = New System.Drawing.Point(10, 29)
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
        Me._gbPeriodo.Controls.Add(Me._dtpAlladata)
        Me._gbPeriodo.Controls.Add(Me._dtpDalladata)
        Me._gbPeriodo.Controls.Add(Me._lblAlla)
        Me._gbPeriodo.Controls.Add(Me._lblAnalizzzaDalla)
        Me._gbPeriodo.ForeColor = System.Drawing.Color.White
        Me._gbPeriodo.Location = New System.Drawing.Point(12, 170)
        Me._gbPeriodo.Name = "_gbPeriodo"
        Me._gbPeriodo.Size = New System.Drawing.Size(724, 49)
        Me._gbPeriodo.TabIndex = 65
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
        Me._gbAnaCliente.Controls.Add(Me._txtComune)
        Me._gbAnaCliente.Controls.Add(Me._lblComune)
        Me._gbAnaCliente.Controls.Add(Me._txtAliqMaggiorazione)
        Me._gbAnaCliente.Controls.Add(Me._txtAliqSconto)
        Me._gbAnaCliente.Controls.Add(Me._lblAliqMaggiorazione)
        Me._gbAnaCliente.Controls.Add(Me._lblAliqSconto)
        Me._gbAnaCliente.Controls.Add(Me._txtMaggiorazione)
        Me._gbAnaCliente.Controls.Add(Me._txtSconto)
        Me._gbAnaCliente.Controls.Add(Me._lblMaggiorazione)
        Me._gbAnaCliente.Controls.Add(Me._lblSconto)
        Me._gbAnaCliente.Controls.Add(Me._bnRicEmettitore)
        Me._gbAnaCliente.Controls.Add(Me._txtCodFiscale)
        Me._gbAnaCliente.Controls.Add(Me._lblCodFiscale)
        Me._gbAnaCliente.Controls.Add(Me._txtIva)
        Me._gbAnaCliente.Controls.Add(Me._lblIva)
        Me._gbAnaCliente.Controls.Add(Me._txtVia)
        Me._gbAnaCliente.Controls.Add(Me._lblVia)
        Me._gbAnaCliente.Controls.Add(Me._txtDenominazione)
        Me._gbAnaCliente.Controls.Add(Me._lblDenominazione)
        Me._gbAnaCliente.Controls.Add(Me._txtCodEmittente)
        Me._gbAnaCliente.Controls.Add(Me._lblCodice)
        Me._gbAnaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbAnaCliente.ForeColor = System.Drawing.Color.White
        Me._gbAnaCliente.Location = New System.Drawing.Point(12, 12)
        Me._gbAnaCliente.Name = "_gbAnaCliente"
        Me._gbAnaCliente.Size = New System.Drawing.Size(724, 152)
        Me._gbAnaCliente.TabIndex = 64
        Me._gbAnaCliente.TabStop = False
        Me._gbAnaCliente.Text = "Anagrafica Emettitore: "
        '
        '_txtComune
        '
        Me._txtComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtComune.Location = New System.Drawing.Point(221, 120)
        Me._txtComune.Name = "_txtComune"
        Me._txtComune.Size = New System.Drawing.Size(183, 20)
        Me._txtComune.TabIndex = 76
        '
        '_lblComune
        '
        Me._lblComune.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(219, 102)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(91, 20)
        Me._lblComune.TabIndex = 75
        Me._lblComune.Text = "Comune"
        '
        '_txtAliqMaggiorazione
        '
        Me._txtAliqMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqMaggiorazione.Location = New System.Drawing.Point(639, 120)
        Me._txtAliqMaggiorazione.Name = "_txtAliqMaggiorazione"
        Me._txtAliqMaggiorazione.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqMaggiorazione.TabIndex = 74
        '
        '_txtAliqSconto
        '
        Me._txtAliqSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqSconto.Location = New System.Drawing.Point(563, 120)
        Me._txtAliqSconto.Name = "_txtAliqSconto"
        Me._txtAliqSconto.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqSconto.TabIndex = 72
        '
        '_lblAliqMaggiorazione
        '
        Me._lblAliqMaggiorazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAliqMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblAliqMaggiorazione.Location = New System.Drawing.Point(637, 102)
        Me._lblAliqMaggiorazione.Name = "_lblAliqMaggiorazione"
        Me._lblAliqMaggiorazione.Size = New System.Drawing.Size(54, 23)
        Me._lblAliqMaggiorazione.TabIndex = 73
        Me._lblAliqMaggiorazione.Text = "Aliq Magg"
        '
        '_lblAliqSconto
        '
        Me._lblAliqSconto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAliqSconto.ForeColor = System.Drawing.Color.White
        Me._lblAliqSconto.Location = New System.Drawing.Point(561, 102)
        Me._lblAliqSconto.Name = "_lblAliqSconto"
        Me._lblAliqSconto.Size = New System.Drawing.Size(62, 23)
        Me._lblAliqSconto.TabIndex = 71
        Me._lblAliqSconto.Text = "Aliq sconto"
        '
        '_txtMaggiorazione
        '
        Me._txtMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMaggiorazione.Location = New System.Drawing.Point(487, 120)
        Me._txtMaggiorazione.Name = "_txtMaggiorazione"
        Me._txtMaggiorazione.Size = New System.Drawing.Size(70, 20)
        Me._txtMaggiorazione.TabIndex = 70
        '
        '_txtSconto
        '
        Me._txtSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSconto.Location = New System.Drawing.Point(411, 120)
        Me._txtSconto.Name = "_txtSconto"
        Me._txtSconto.Size = New System.Drawing.Size(70, 20)
        Me._txtSconto.TabIndex = 68
        '
        '_lblMaggiorazione
        '
        Me._lblMaggiorazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblMaggiorazione.Location = New System.Drawing.Point(485, 102)
        Me._lblMaggiorazione.Name = "_lblMaggiorazione"
        Me._lblMaggiorazione.Size = New System.Drawing.Size(100, 20)
        Me._lblMaggiorazione.TabIndex = 69
        Me._lblMaggiorazione.Text = "Magg"
        '
        '_lblSconto
        '
        Me._lblSconto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblSconto.ForeColor = System.Drawing.Color.White
        Me._lblSconto.Location = New System.Drawing.Point(409, 102)
        Me._lblSconto.Name = "_lblSconto"
        Me._lblSconto.Size = New System.Drawing.Size(100, 20)
        Me._lblSconto.TabIndex = 67
        Me._lblSconto.Text = "Sconto"
        '
        '_bnRicEmettitore
        '
        Me._bnRicEmettitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRicEmettitore.ForeColor = System.Drawing.Color.White
        Me._bnRicEmettitore.Location = New System.Drawing.Point(120, 32)
        Me._bnRicEmettitore.Name = "_bnRicEmettitore"
        Me._bnRicEmettitore.Size = New System.Drawing.Size(41, 26)
        Me._bnRicEmettitore.TabIndex = 34
        Me._bnRicEmettitore.Text = "..."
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
        '_txtVia
        '
        Me._txtVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(12, 120)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(202, 20)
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
        '_txtCodEmittente
        '
        Me._txtCodEmittente.BackColor = System.Drawing.Color.White
        Me._txtCodEmittente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodEmittente.Location = New System.Drawing.Point(12, 35)
        Me._txtCodEmittente.Name = "_txtCodEmittente"
        Me._txtCodEmittente.ReadOnly = True
        Me._txtCodEmittente.Size = New System.Drawing.Size(100, 20)
        Me._txtCodEmittente.TabIndex = 16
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
        'A132_FatturazioneBuoniPasto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(750, 463)
        Me.Controls.Add(Me._gridBuoni)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRegistra)
        Me.Controls.Add(Me._gbTotaleFattura)
        Me.Controls.Add(Me._gbTipoStampa)
        Me.Controls.Add(Me._gbPeriodo)
        Me.Controls.Add(Me._gbAnaCliente)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A132_FatturazioneBuoniPasto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridBuoni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbTotaleFattura.ResumeLayout(False)
        Me._gbTotaleFattura.PerformLayout()
        Me._gbTipoStampa.ResumeLayout(False)
        Me._gbTipoStampa.PerformLayout()
        Me._gbPeriodo.ResumeLayout(False)
        Me._gbAnaCliente.ResumeLayout(False)
        Me._gbAnaCliente.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gridBuoni As System.Windows.Forms.DataGrid
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    Friend WithEvents _gbTotaleFattura As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotaleFattura As System.Windows.Forms.TextBox
    Friend WithEvents _gbTipoStampa As System.Windows.Forms.GroupBox
    Friend WithEvents _rbSemplificata As System.Windows.Forms.RadioButton
    Friend WithEvents _rbDettagliata As System.Windows.Forms.RadioButton
    Friend WithEvents _gbPeriodo As System.Windows.Forms.GroupBox
    Friend WithEvents _bnQuery As System.Windows.Forms.Button
    Friend WithEvents _dtpAlladata As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtpDalladata As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblAlla As System.Windows.Forms.Label
    Friend WithEvents _lblAnalizzzaDalla As System.Windows.Forms.Label
    Friend WithEvents _gbAnaCliente As System.Windows.Forms.GroupBox
    Friend WithEvents _txtComune As System.Windows.Forms.TextBox
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _txtAliqMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqSconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _lblAliqSconto As System.Windows.Forms.Label
    Friend WithEvents _txtMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtSconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _lblSconto As System.Windows.Forms.Label
    Friend WithEvents _bnRicEmettitore As System.Windows.Forms.Button
    Friend WithEvents _txtCodFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFiscale As System.Windows.Forms.Label
    Friend WithEvents _txtIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblIva As System.Windows.Forms.Label
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _txtCodEmittente As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
End Class
