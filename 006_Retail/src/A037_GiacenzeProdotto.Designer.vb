<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A037_GiacenzeProdotto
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
    'Può essere modificata in  Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._btnParametriRiordinoArticolo = New System.Windows.Forms.Button
        Me._bnConferma = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblDescCodiceProdotto = New System.Windows.Forms.Label
        Me._lblCodiceProdotto = New System.Windows.Forms.Label
        Me._lblCodiceArticolo = New System.Windows.Forms.Label
        Me._lblDescCodiceArticolo = New System.Windows.Forms.Label
        Me._lblCodiceArtFor = New System.Windows.Forms.Label
        Me._lblDescCodiceArtFor = New System.Windows.Forms.Label
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblDescDesnominazione = New System.Windows.Forms.Label
        Me._lsvElementiCollegati = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblTipologiaProdotto = New System.Windows.Forms.Label
        Me._lblPrezzoVendita = New System.Windows.Forms.Label
        Me._lblDescPrezzoVendita = New System.Windows.Forms.Label
        Me._lblPrezzoAcquisto = New System.Windows.Forms.Label
        Me._lblDescPrezzoAcquisto = New System.Windows.Forms.Label
        Me._lblDescGiacenzaArticolo = New System.Windows.Forms.Label
        Me._lblGiacenzaArticolo = New System.Windows.Forms.Label
        Me._lblGiacenzaInConfezione = New System.Windows.Forms.Label
        Me._lblDescGiacenzaInConfezione = New System.Windows.Forms.Label
        Me._lblGiacenzaTotale = New System.Windows.Forms.Label
        Me._lblDescGiacenzaTotale = New System.Windows.Forms.Label
        Me._lblGiacenzaSfusoInPezzi = New System.Windows.Forms.Label
        Me._lblDescGiacenzaSfusoInPezzi = New System.Windows.Forms.Label
        Me._grbGiacenzeTotali = New System.Windows.Forms.GroupBox
        Me._grbGiacenzeElemento = New System.Windows.Forms.GroupBox
        Me._lblLEDRettInData = New System.Windows.Forms.Label
        Me._lblUDMSfuso = New System.Windows.Forms.Label
        Me._lblSfusoInUDMA = New System.Windows.Forms.Label
        Me._lblDescSfusoInUDMA = New System.Windows.Forms.Label
        Me._ckbUDMA = New System.Windows.Forms.CheckBox
        Me._lblGiacenzaProdotto = New System.Windows.Forms.Label
        Me._lblEuro = New System.Windows.Forms.Label
        Me._lblEuro2 = New System.Windows.Forms.Label
        Me._lblDescGoldenrod = New System.Windows.Forms.Label
        Me._lblGoldenrod = New System.Windows.Forms.Label
        Me._btnAnagrafica = New System.Windows.Forms.Button
        Me._grbGiacenzeTotali.SuspendLayout()
        Me._grbGiacenzeElemento.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnParametriRiordinoArticolo
        '
        Me._btnParametriRiordinoArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnParametriRiordinoArticolo.ForeColor = System.Drawing.Color.White
        Me._btnParametriRiordinoArticolo.Location = New System.Drawing.Point(340, 360)
        Me._btnParametriRiordinoArticolo.Name = "_btnParametriRiordinoArticolo"
        Me._btnParametriRiordinoArticolo.Size = New System.Drawing.Size(299, 32)
        Me._btnParametriRiordinoArticolo.TabIndex = 98
        Me._btnParametriRiordinoArticolo.Text = "Parametri Riordino Articolo"
        Me._btnParametriRiordinoArticolo.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(12, 360)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(72, 32)
        Me._bnConferma.TabIndex = 94
        Me._bnConferma.Text = "Conferma"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(698, 360)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 95
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblDescCodiceProdotto
        '
        Me._lblDescCodiceProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodiceProdotto.ForeColor = System.Drawing.Color.White
        Me._lblDescCodiceProdotto.Location = New System.Drawing.Point(9, 202)
        Me._lblDescCodiceProdotto.Name = "_lblDescCodiceProdotto"
        Me._lblDescCodiceProdotto.Size = New System.Drawing.Size(101, 13)
        Me._lblDescCodiceProdotto.TabIndex = 99
        Me._lblDescCodiceProdotto.Text = "Cod. Prodotto"
        '
        '_lblCodiceProdotto
        '
        Me._lblCodiceProdotto.BackColor = System.Drawing.Color.Goldenrod
        Me._lblCodiceProdotto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceProdotto.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceProdotto.Location = New System.Drawing.Point(12, 225)
        Me._lblCodiceProdotto.Name = "_lblCodiceProdotto"
        Me._lblCodiceProdotto.Size = New System.Drawing.Size(103, 20)
        Me._lblCodiceProdotto.TabIndex = 100
        Me._lblCodiceProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblCodiceArticolo
        '
        Me._lblCodiceArticolo.BackColor = System.Drawing.Color.Goldenrod
        Me._lblCodiceArticolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceArticolo.Location = New System.Drawing.Point(12, 41)
        Me._lblCodiceArticolo.Name = "_lblCodiceArticolo"
        Me._lblCodiceArticolo.Size = New System.Drawing.Size(103, 20)
        Me._lblCodiceArticolo.TabIndex = 102
        Me._lblCodiceArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescCodiceArticolo
        '
        Me._lblDescCodiceArticolo.AutoSize = True
        Me._lblDescCodiceArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodiceArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDescCodiceArticolo.Location = New System.Drawing.Point(9, 18)
        Me._lblDescCodiceArticolo.Name = "_lblDescCodiceArticolo"
        Me._lblDescCodiceArticolo.Size = New System.Drawing.Size(67, 13)
        Me._lblDescCodiceArticolo.TabIndex = 101
        Me._lblDescCodiceArticolo.Text = "Cod. Articolo"
        '
        '_lblCodiceArtFor
        '
        Me._lblCodiceArtFor.BackColor = System.Drawing.Color.White
        Me._lblCodiceArtFor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceArtFor.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceArtFor.Location = New System.Drawing.Point(121, 225)
        Me._lblCodiceArtFor.Name = "_lblCodiceArtFor"
        Me._lblCodiceArtFor.Size = New System.Drawing.Size(103, 20)
        Me._lblCodiceArtFor.TabIndex = 104
        Me._lblCodiceArtFor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescCodiceArtFor
        '
        Me._lblDescCodiceArtFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodiceArtFor.ForeColor = System.Drawing.Color.White
        Me._lblDescCodiceArtFor.Location = New System.Drawing.Point(119, 202)
        Me._lblDescCodiceArtFor.Name = "_lblDescCodiceArtFor"
        Me._lblDescCodiceArtFor.Size = New System.Drawing.Size(109, 13)
        Me._lblDescCodiceArtFor.TabIndex = 103
        Me._lblDescCodiceArtFor.Text = "Cod. Prod. Fornitore"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.BackColor = System.Drawing.Color.White
        Me._lblDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDenominazione.ForeColor = System.Drawing.Color.Black
        Me._lblDenominazione.Location = New System.Drawing.Point(230, 225)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(254, 20)
        Me._lblDenominazione.TabIndex = 106
        Me._lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescDesnominazione
        '
        Me._lblDescDesnominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescDesnominazione.ForeColor = System.Drawing.Color.White
        Me._lblDescDesnominazione.Location = New System.Drawing.Point(234, 202)
        Me._lblDescDesnominazione.Name = "_lblDescDesnominazione"
        Me._lblDescDesnominazione.Size = New System.Drawing.Size(98, 13)
        Me._lblDescDesnominazione.TabIndex = 105
        Me._lblDescDesnominazione.Text = "Denominazione"
        '
        '_lsvElementiCollegati
        '
        Me._lsvElementiCollegati.BackColor = System.Drawing.Color.White
        Me._lsvElementiCollegati.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lsvElementiCollegati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvElementiCollegati.ForeColor = System.Drawing.Color.Black
        Me._lsvElementiCollegati.FullRowSelect = True
        Me._lsvElementiCollegati.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvElementiCollegati.HideSelection = False
        Me._lsvElementiCollegati.Location = New System.Drawing.Point(122, 41)
        Me._lsvElementiCollegati.MultiSelect = False
        Me._lsvElementiCollegati.Name = "_lsvElementiCollegati"
        Me._lsvElementiCollegati.Size = New System.Drawing.Size(364, 96)
        Me._lsvElementiCollegati.TabIndex = 111
        Me._lsvElementiCollegati.UseCompatibleStateImageBehavior = False
        Me._lsvElementiCollegati.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CODICE"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "CODICE ART. FOR."
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DENOMINAZIONE"
        Me.ColumnHeader3.Width = 200
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(121, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 13)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Articolo e Confezioni collegate"
        '
        '_lblTipologiaProdotto
        '
        Me._lblTipologiaProdotto.AutoSize = True
        Me._lblTipologiaProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTipologiaProdotto.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaProdotto.Location = New System.Drawing.Point(338, 202)
        Me._lblTipologiaProdotto.Name = "_lblTipologiaProdotto"
        Me._lblTipologiaProdotto.Size = New System.Drawing.Size(128, 13)
        Me._lblTipologiaProdotto.TabIndex = 113
        Me._lblTipologiaProdotto.Text = "TIPOLOGIA PRODOTTO"
        '
        '_lblPrezzoVendita
        '
        Me._lblPrezzoVendita.BackColor = System.Drawing.Color.White
        Me._lblPrezzoVendita.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzoVendita.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzoVendita.Location = New System.Drawing.Point(359, 278)
        Me._lblPrezzoVendita.Name = "_lblPrezzoVendita"
        Me._lblPrezzoVendita.Size = New System.Drawing.Size(103, 20)
        Me._lblPrezzoVendita.TabIndex = 117
        Me._lblPrezzoVendita.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescPrezzoVendita
        '
        Me._lblDescPrezzoVendita.AutoSize = True
        Me._lblDescPrezzoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDescPrezzoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescPrezzoVendita.ForeColor = System.Drawing.Color.White
        Me._lblDescPrezzoVendita.Location = New System.Drawing.Point(369, 255)
        Me._lblDescPrezzoVendita.Name = "_lblDescPrezzoVendita"
        Me._lblDescPrezzoVendita.Size = New System.Drawing.Size(78, 13)
        Me._lblDescPrezzoVendita.TabIndex = 116
        Me._lblDescPrezzoVendita.Text = "Prezzo Vendita"
        '
        '_lblPrezzoAcquisto
        '
        Me._lblPrezzoAcquisto.BackColor = System.Drawing.Color.White
        Me._lblPrezzoAcquisto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzoAcquisto.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzoAcquisto.Location = New System.Drawing.Point(230, 278)
        Me._lblPrezzoAcquisto.Name = "_lblPrezzoAcquisto"
        Me._lblPrezzoAcquisto.Size = New System.Drawing.Size(103, 20)
        Me._lblPrezzoAcquisto.TabIndex = 115
        Me._lblPrezzoAcquisto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescPrezzoAcquisto
        '
        Me._lblDescPrezzoAcquisto.AutoSize = True
        Me._lblDescPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescPrezzoAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblDescPrezzoAcquisto.Location = New System.Drawing.Point(239, 255)
        Me._lblDescPrezzoAcquisto.Name = "_lblDescPrezzoAcquisto"
        Me._lblDescPrezzoAcquisto.Size = New System.Drawing.Size(83, 13)
        Me._lblDescPrezzoAcquisto.TabIndex = 114
        Me._lblDescPrezzoAcquisto.Text = "Prezzo Acquisto"
        '
        '_lblDescGiacenzaArticolo
        '
        Me._lblDescGiacenzaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaArticolo.Location = New System.Drawing.Point(22, 31)
        Me._lblDescGiacenzaArticolo.Name = "_lblDescGiacenzaArticolo"
        Me._lblDescGiacenzaArticolo.Size = New System.Drawing.Size(101, 13)
        Me._lblDescGiacenzaArticolo.TabIndex = 118
        Me._lblDescGiacenzaArticolo.Text = "Articolo Singolo"
        '
        '_lblGiacenzaArticolo
        '
        Me._lblGiacenzaArticolo.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaArticolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaArticolo.Location = New System.Drawing.Point(143, 27)
        Me._lblGiacenzaArticolo.Name = "_lblGiacenzaArticolo"
        Me._lblGiacenzaArticolo.Size = New System.Drawing.Size(103, 20)
        Me._lblGiacenzaArticolo.TabIndex = 119
        Me._lblGiacenzaArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblGiacenzaInConfezione
        '
        Me._lblGiacenzaInConfezione.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaInConfezione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaInConfezione.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaInConfezione.Location = New System.Drawing.Point(143, 86)
        Me._lblGiacenzaInConfezione.Name = "_lblGiacenzaInConfezione"
        Me._lblGiacenzaInConfezione.Size = New System.Drawing.Size(103, 20)
        Me._lblGiacenzaInConfezione.TabIndex = 121
        Me._lblGiacenzaInConfezione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescGiacenzaInConfezione
        '
        Me._lblDescGiacenzaInConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaInConfezione.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaInConfezione.Location = New System.Drawing.Point(22, 90)
        Me._lblDescGiacenzaInConfezione.Name = "_lblDescGiacenzaInConfezione"
        Me._lblDescGiacenzaInConfezione.Size = New System.Drawing.Size(115, 13)
        Me._lblDescGiacenzaInConfezione.TabIndex = 120
        Me._lblDescGiacenzaInConfezione.Text = "Articoli in Confezioni"
        '
        '_lblGiacenzaTotale
        '
        Me._lblGiacenzaTotale.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaTotale.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaTotale.Location = New System.Drawing.Point(143, 115)
        Me._lblGiacenzaTotale.Name = "_lblGiacenzaTotale"
        Me._lblGiacenzaTotale.Size = New System.Drawing.Size(103, 20)
        Me._lblGiacenzaTotale.TabIndex = 123
        Me._lblGiacenzaTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescGiacenzaTotale
        '
        Me._lblDescGiacenzaTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaTotale.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaTotale.Location = New System.Drawing.Point(22, 119)
        Me._lblDescGiacenzaTotale.Name = "_lblDescGiacenzaTotale"
        Me._lblDescGiacenzaTotale.Size = New System.Drawing.Size(101, 13)
        Me._lblDescGiacenzaTotale.TabIndex = 122
        Me._lblDescGiacenzaTotale.Text = "Complessiva"
        '
        '_lblGiacenzaSfusoInPezzi
        '
        Me._lblGiacenzaSfusoInPezzi.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaSfusoInPezzi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaSfusoInPezzi.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaSfusoInPezzi.Location = New System.Drawing.Point(143, 56)
        Me._lblGiacenzaSfusoInPezzi.Name = "_lblGiacenzaSfusoInPezzi"
        Me._lblGiacenzaSfusoInPezzi.Size = New System.Drawing.Size(103, 20)
        Me._lblGiacenzaSfusoInPezzi.TabIndex = 125
        Me._lblGiacenzaSfusoInPezzi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescGiacenzaSfusoInPezzi
        '
        Me._lblDescGiacenzaSfusoInPezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaSfusoInPezzi.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaSfusoInPezzi.Location = New System.Drawing.Point(22, 60)
        Me._lblDescGiacenzaSfusoInPezzi.Name = "_lblDescGiacenzaSfusoInPezzi"
        Me._lblDescGiacenzaSfusoInPezzi.Size = New System.Drawing.Size(101, 13)
        Me._lblDescGiacenzaSfusoInPezzi.TabIndex = 124
        Me._lblDescGiacenzaSfusoInPezzi.Text = "Sfuso in PEZZI"
        '
        '_grbGiacenzeTotali
        '
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaTotale)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaSfusoInPezzi)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaArticolo)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaSfusoInPezzi)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaArticolo)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaInConfezione)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaTotale)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaInConfezione)
        Me._grbGiacenzeTotali.ForeColor = System.Drawing.Color.White
        Me._grbGiacenzeTotali.Location = New System.Drawing.Point(502, 12)
        Me._grbGiacenzeTotali.Name = "_grbGiacenzeTotali"
        Me._grbGiacenzeTotali.Size = New System.Drawing.Size(268, 162)
        Me._grbGiacenzeTotali.TabIndex = 126
        Me._grbGiacenzeTotali.TabStop = False
        Me._grbGiacenzeTotali.Text = "   Giacenze Totali   "
        '
        '_grbGiacenzeElemento
        '
        Me._grbGiacenzeElemento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbGiacenzeElemento.Controls.Add(Me._lblLEDRettInData)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblUDMSfuso)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblSfusoInUDMA)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblDescSfusoInUDMA)
        Me._grbGiacenzeElemento.Controls.Add(Me._ckbUDMA)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblGiacenzaProdotto)
        Me._grbGiacenzeElemento.ForeColor = System.Drawing.Color.White
        Me._grbGiacenzeElemento.Location = New System.Drawing.Point(502, 180)
        Me._grbGiacenzeElemento.Name = "_grbGiacenzeElemento"
        Me._grbGiacenzeElemento.Size = New System.Drawing.Size(268, 138)
        Me._grbGiacenzeElemento.TabIndex = 127
        Me._grbGiacenzeElemento.TabStop = False
        Me._grbGiacenzeElemento.Text = "   Giacenza Elemento Selezionato   "
        '
        '_lblLEDRettInData
        '
        Me._lblLEDRettInData.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblLEDRettInData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLEDRettInData.ForeColor = System.Drawing.Color.Red
        Me._lblLEDRettInData.Location = New System.Drawing.Point(17, 19)
        Me._lblLEDRettInData.Name = "_lblLEDRettInData"
        Me._lblLEDRettInData.Size = New System.Drawing.Size(241, 20)
        Me._lblLEDRettInData.TabIndex = 130
        Me._lblLEDRettInData.Text = "RETTIFICA IN DATA"
        Me._lblLEDRettInData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblLEDRettInData.Visible = False
        '
        '_lblUDMSfuso
        '
        Me._lblUDMSfuso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUDMSfuso.ForeColor = System.Drawing.Color.White
        Me._lblUDMSfuso.Location = New System.Drawing.Point(160, 95)
        Me._lblUDMSfuso.Name = "_lblUDMSfuso"
        Me._lblUDMSfuso.Size = New System.Drawing.Size(98, 13)
        Me._lblUDMSfuso.TabIndex = 128
        Me._lblUDMSfuso.Text = "UDMSfuso"
        Me._lblUDMSfuso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblSfusoInUDMA
        '
        Me._lblSfusoInUDMA.BackColor = System.Drawing.Color.White
        Me._lblSfusoInUDMA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSfusoInUDMA.ForeColor = System.Drawing.Color.Black
        Me._lblSfusoInUDMA.Location = New System.Drawing.Point(17, 92)
        Me._lblSfusoInUDMA.Name = "_lblSfusoInUDMA"
        Me._lblSfusoInUDMA.Size = New System.Drawing.Size(133, 20)
        Me._lblSfusoInUDMA.TabIndex = 127
        Me._lblSfusoInUDMA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescSfusoInUDMA
        '
        Me._lblDescSfusoInUDMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescSfusoInUDMA.ForeColor = System.Drawing.Color.White
        Me._lblDescSfusoInUDMA.Location = New System.Drawing.Point(17, 72)
        Me._lblDescSfusoInUDMA.Name = "_lblDescSfusoInUDMA"
        Me._lblDescSfusoInUDMA.Size = New System.Drawing.Size(101, 13)
        Me._lblDescSfusoInUDMA.TabIndex = 126
        Me._lblDescSfusoInUDMA.Text = "Sfuso in UDMA"
        '
        '_ckbUDMA
        '
        Me._ckbUDMA.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbUDMA.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbUDMA.ForeColor = System.Drawing.Color.White
        Me._ckbUDMA.Location = New System.Drawing.Point(156, 43)
        Me._ckbUDMA.Name = "_ckbUDMA"
        Me._ckbUDMA.Size = New System.Drawing.Size(103, 24)
        Me._ckbUDMA.TabIndex = 122
        Me._ckbUDMA.Text = "PzConf/UDMA"
        Me._ckbUDMA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbUDMA.UseVisualStyleBackColor = False
        '
        '_lblGiacenzaProdotto
        '
        Me._lblGiacenzaProdotto.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaProdotto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaProdotto.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaProdotto.Location = New System.Drawing.Point(17, 45)
        Me._lblGiacenzaProdotto.Name = "_lblGiacenzaProdotto"
        Me._lblGiacenzaProdotto.Size = New System.Drawing.Size(133, 20)
        Me._lblGiacenzaProdotto.TabIndex = 121
        Me._lblGiacenzaProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblEuro
        '
        Me._lblEuro.Location = New System.Drawing.Point(339, 282)
        Me._lblEuro.Name = "_lblEuro"
        Me._lblEuro.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro.TabIndex = 128
        Me._lblEuro.Text = "€"
        '
        '_lblEuro2
        '
        Me._lblEuro2.Location = New System.Drawing.Point(468, 282)
        Me._lblEuro2.Name = "_lblEuro2"
        Me._lblEuro2.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro2.TabIndex = 129
        Me._lblEuro2.Text = "€"
        '
        '_lblDescGoldenrod
        '
        Me._lblDescGoldenrod.AutoSize = True
        Me._lblDescGoldenrod.Location = New System.Drawing.Point(75, 326)
        Me._lblDescGoldenrod.Name = "_lblDescGoldenrod"
        Me._lblDescGoldenrod.Size = New System.Drawing.Size(106, 13)
        Me._lblDescGoldenrod.TabIndex = 131
        Me._lblDescGoldenrod.Text = "Copia nella Clipboard"
        '
        '_lblGoldenrod
        '
        Me._lblGoldenrod.BackColor = System.Drawing.Color.Goldenrod
        Me._lblGoldenrod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGoldenrod.Location = New System.Drawing.Point(43, 325)
        Me._lblGoldenrod.Name = "_lblGoldenrod"
        Me._lblGoldenrod.Size = New System.Drawing.Size(15, 15)
        Me._lblGoldenrod.TabIndex = 130
        '
        '_btnAnagrafica
        '
        Me._btnAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnagrafica.ForeColor = System.Drawing.Color.White
        Me._btnAnagrafica.Location = New System.Drawing.Point(146, 360)
        Me._btnAnagrafica.Name = "_btnAnagrafica"
        Me._btnAnagrafica.Size = New System.Drawing.Size(142, 32)
        Me._btnAnagrafica.TabIndex = 149
        Me._btnAnagrafica.Text = "Anagrafica"
        Me._btnAnagrafica.UseVisualStyleBackColor = False
        '
        'A037_GiacenzeProdotto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(782, 405)
        Me.Controls.Add(Me._btnAnagrafica)
        Me.Controls.Add(Me._lblDescGoldenrod)
        Me.Controls.Add(Me._lblGoldenrod)
        Me.Controls.Add(Me._lblEuro2)
        Me.Controls.Add(Me._lblEuro)
        Me.Controls.Add(Me._grbGiacenzeElemento)
        Me.Controls.Add(Me._grbGiacenzeTotali)
        Me.Controls.Add(Me._lblPrezzoVendita)
        Me.Controls.Add(Me._lblDescPrezzoVendita)
        Me.Controls.Add(Me._lblPrezzoAcquisto)
        Me.Controls.Add(Me._lblDescPrezzoAcquisto)
        Me.Controls.Add(Me._lblTipologiaProdotto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lsvElementiCollegati)
        Me.Controls.Add(Me._lblDenominazione)
        Me.Controls.Add(Me._lblDescDesnominazione)
        Me.Controls.Add(Me._lblCodiceArtFor)
        Me.Controls.Add(Me._lblDescCodiceArtFor)
        Me.Controls.Add(Me._lblCodiceArticolo)
        Me.Controls.Add(Me._lblDescCodiceArticolo)
        Me.Controls.Add(Me._lblCodiceProdotto)
        Me.Controls.Add(Me._lblDescCodiceProdotto)
        Me.Controls.Add(Me._btnParametriRiordinoArticolo)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A037_GiacenzeProdotto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbGiacenzeTotali.ResumeLayout(False)
        Me._grbGiacenzeElemento.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _btnParametriRiordinoArticolo As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblDescCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceArtFor As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodiceArtFor As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblDescDesnominazione As System.Windows.Forms.Label
    Friend WithEvents _lsvElementiCollegati As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lblTipologiaProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzoVendita As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrezzoVendita As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaInConfezione As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaInConfezione As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaTotale As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaTotale As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaSfusoInPezzi As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaSfusoInPezzi As System.Windows.Forms.Label
    Friend WithEvents _grbGiacenzeTotali As System.Windows.Forms.GroupBox
    Friend WithEvents _grbGiacenzeElemento As System.Windows.Forms.GroupBox
    Friend WithEvents _lblGiacenzaProdotto As System.Windows.Forms.Label
    Friend WithEvents _ckbUDMA As System.Windows.Forms.CheckBox
    Friend WithEvents _lblSfusoInUDMA As System.Windows.Forms.Label
    Friend WithEvents _lblDescSfusoInUDMA As System.Windows.Forms.Label
    Friend WithEvents _lblUDMSfuso As System.Windows.Forms.Label
    Friend WithEvents _lblEuro As System.Windows.Forms.Label
    Friend WithEvents _lblEuro2 As System.Windows.Forms.Label
    Friend WithEvents _lblLEDRettInData As System.Windows.Forms.Label
    Friend WithEvents _lblDescGoldenrod As System.Windows.Forms.Label
    Friend WithEvents _lblGoldenrod As System.Windows.Forms.Label
    Friend WithEvents _btnAnagrafica As System.Windows.Forms.Button
End Class
