<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A036_ParametriOrdineArticolo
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
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._grbSelezioneParametri = New System.Windows.Forms.GroupBox()
        Me._lblLottoMinimoFornitore = New System.Windows.Forms.Label()
        Me._lblScortaSicurezzaGiorni = New System.Windows.Forms.Label()
        Me._lblDescLottoMinimoFornitore = New System.Windows.Forms.Label()
        Me._lblScortaSicurezzaUnita = New System.Windows.Forms.Label()
        Me._lblTipoRiordino = New System.Windows.Forms.Label()
        Me._rdbNessunRiordino = New System.Windows.Forms.RadioButton()
        Me._rdbRiordinaSoloVenduto = New System.Windows.Forms.RadioButton()
        Me._lblValoreRiordinaSempre = New System.Windows.Forms.Label()
        Me._rdbRiordinaSottoSoglia = New System.Windows.Forms.RadioButton()
        Me._lblValoreMantieniGiacenza = New System.Windows.Forms.Label()
        Me._lblDescRiordinaDi = New System.Windows.Forms.Label()
        Me._lblValoreScortaSicurezzaGiorni = New System.Windows.Forms.Label()
        Me._rdbRiordinoOttimizzato = New System.Windows.Forms.RadioButton()
        Me._lblValoreScortaSicurezzaUnita = New System.Windows.Forms.Label()
        Me._rdbMantieniGiacenza = New System.Windows.Forms.RadioButton()
        Me._lblValoreRiordinaDi = New System.Windows.Forms.Label()
        Me._lblValoreSogliaRiordino = New System.Windows.Forms.Label()
        Me._rdbRiordinaSempre = New System.Windows.Forms.RadioButton()
        Me._grbInformazioniArticolo = New System.Windows.Forms.GroupBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._lblDescDenominazione = New System.Windows.Forms.Label()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._lblDescCodice = New System.Windows.Forms.Label()
        Me._btnConferma = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._grbSelezioneParametri.SuspendLayout()
        Me._grbInformazioniArticolo.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(521, 385)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 5
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_grbSelezioneParametri
        '
        Me._grbSelezioneParametri.Controls.Add(Me._lblLottoMinimoFornitore)
        Me._grbSelezioneParametri.Controls.Add(Me._lblScortaSicurezzaGiorni)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescLottoMinimoFornitore)
        Me._grbSelezioneParametri.Controls.Add(Me._lblScortaSicurezzaUnita)
        Me._grbSelezioneParametri.Controls.Add(Me._lblTipoRiordino)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbNessunRiordino)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbRiordinaSoloVenduto)
        Me._grbSelezioneParametri.Controls.Add(Me._lblValoreRiordinaSempre)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbRiordinaSottoSoglia)
        Me._grbSelezioneParametri.Controls.Add(Me._lblValoreMantieniGiacenza)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescRiordinaDi)
        Me._grbSelezioneParametri.Controls.Add(Me._lblValoreScortaSicurezzaGiorni)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbRiordinoOttimizzato)
        Me._grbSelezioneParametri.Controls.Add(Me._lblValoreScortaSicurezzaUnita)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbMantieniGiacenza)
        Me._grbSelezioneParametri.Controls.Add(Me._lblValoreRiordinaDi)
        Me._grbSelezioneParametri.Controls.Add(Me._lblValoreSogliaRiordino)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbRiordinaSempre)
        Me._grbSelezioneParametri.ForeColor = System.Drawing.Color.White
        Me._grbSelezioneParametri.Location = New System.Drawing.Point(12, 115)
        Me._grbSelezioneParametri.Name = "_grbSelezioneParametri"
        Me._grbSelezioneParametri.Size = New System.Drawing.Size(578, 252)
        Me._grbSelezioneParametri.TabIndex = 6
        Me._grbSelezioneParametri.TabStop = False
        Me._grbSelezioneParametri.Text = "   Parametri riordino   "
        '
        '_lblLottoMinimoFornitore
        '
        Me._lblLottoMinimoFornitore.BackColor = System.Drawing.SystemColors.Window
        Me._lblLottoMinimoFornitore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLottoMinimoFornitore.ForeColor = System.Drawing.Color.Black
        Me._lblLottoMinimoFornitore.Location = New System.Drawing.Point(387, 81)
        Me._lblLottoMinimoFornitore.Name = "_lblLottoMinimoFornitore"
        Me._lblLottoMinimoFornitore.Size = New System.Drawing.Size(147, 21)
        Me._lblLottoMinimoFornitore.TabIndex = 5
        Me._lblLottoMinimoFornitore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblLottoMinimoFornitore.Visible = False
        '
        '_lblScortaSicurezzaGiorni
        '
        Me._lblScortaSicurezzaGiorni.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblScortaSicurezzaGiorni.ForeColor = System.Drawing.Color.Black
        Me._lblScortaSicurezzaGiorni.Location = New System.Drawing.Point(261, 209)
        Me._lblScortaSicurezzaGiorni.Name = "_lblScortaSicurezzaGiorni"
        Me._lblScortaSicurezzaGiorni.Size = New System.Drawing.Size(198, 24)
        Me._lblScortaSicurezzaGiorni.TabIndex = 14
        Me._lblScortaSicurezzaGiorni.Text = "con giorni di scorta sicurezza"
        Me._lblScortaSicurezzaGiorni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescLottoMinimoFornitore
        '
        Me._lblDescLottoMinimoFornitore.AutoSize = True
        Me._lblDescLottoMinimoFornitore.Location = New System.Drawing.Point(384, 59)
        Me._lblDescLottoMinimoFornitore.Name = "_lblDescLottoMinimoFornitore"
        Me._lblDescLottoMinimoFornitore.Size = New System.Drawing.Size(107, 13)
        Me._lblDescLottoMinimoFornitore.TabIndex = 4
        Me._lblDescLottoMinimoFornitore.Text = "Lotto minimo fornitore"
        Me._lblDescLottoMinimoFornitore.Visible = False
        '
        '_lblScortaSicurezzaUnita
        '
        Me._lblScortaSicurezzaUnita.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblScortaSicurezzaUnita.ForeColor = System.Drawing.Color.Black
        Me._lblScortaSicurezzaUnita.Location = New System.Drawing.Point(261, 179)
        Me._lblScortaSicurezzaUnita.Name = "_lblScortaSicurezzaUnita"
        Me._lblScortaSicurezzaUnita.Size = New System.Drawing.Size(198, 24)
        Me._lblScortaSicurezzaUnita.TabIndex = 12
        Me._lblScortaSicurezzaUnita.Text = "con scorta di sicurezza di"
        Me._lblScortaSicurezzaUnita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTipoRiordino
        '
        Me._lblTipoRiordino.BackColor = System.Drawing.Color.Red
        Me._lblTipoRiordino.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTipoRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTipoRiordino.ForeColor = System.Drawing.Color.Black
        Me._lblTipoRiordino.Location = New System.Drawing.Point(387, 29)
        Me._lblTipoRiordino.Name = "_lblTipoRiordino"
        Me._lblTipoRiordino.Size = New System.Drawing.Size(147, 20)
        Me._lblTipoRiordino.TabIndex = 0
        Me._lblTipoRiordino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTipoRiordino.Visible = False
        '
        '_rdbNessunRiordino
        '
        Me._rdbNessunRiordino.BackColor = System.Drawing.Color.White
        Me._rdbNessunRiordino.Checked = True
        Me._rdbNessunRiordino.ForeColor = System.Drawing.Color.Black
        Me._rdbNessunRiordino.Location = New System.Drawing.Point(18, 29)
        Me._rdbNessunRiordino.Name = "_rdbNessunRiordino"
        Me._rdbNessunRiordino.Size = New System.Drawing.Size(237, 24)
        Me._rdbNessunRiordino.TabIndex = 1
        Me._rdbNessunRiordino.TabStop = True
        Me._rdbNessunRiordino.Text = "Nessun riordino impostato"
        Me._rdbNessunRiordino.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbNessunRiordino.UseVisualStyleBackColor = False
        '
        '_rdbRiordinaSoloVenduto
        '
        Me._rdbRiordinaSoloVenduto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbRiordinaSoloVenduto.ForeColor = System.Drawing.Color.Black
        Me._rdbRiordinaSoloVenduto.Location = New System.Drawing.Point(18, 59)
        Me._rdbRiordinaSoloVenduto.Name = "_rdbRiordinaSoloVenduto"
        Me._rdbRiordinaSoloVenduto.Size = New System.Drawing.Size(237, 24)
        Me._rdbRiordinaSoloVenduto.TabIndex = 2
        Me._rdbRiordinaSoloVenduto.Text = "Riordina solo il venduto"
        Me._rdbRiordinaSoloVenduto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbRiordinaSoloVenduto.UseVisualStyleBackColor = False
        '
        '_lblValoreRiordinaSempre
        '
        Me._lblValoreRiordinaSempre.BackColor = System.Drawing.SystemColors.Window
        Me._lblValoreRiordinaSempre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblValoreRiordinaSempre.ForeColor = System.Drawing.Color.Black
        Me._lblValoreRiordinaSempre.Location = New System.Drawing.Point(261, 89)
        Me._lblValoreRiordinaSempre.Name = "_lblValoreRiordinaSempre"
        Me._lblValoreRiordinaSempre.Size = New System.Drawing.Size(92, 24)
        Me._lblValoreRiordinaSempre.TabIndex = 7
        Me._lblValoreRiordinaSempre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbRiordinaSottoSoglia
        '
        Me._rdbRiordinaSottoSoglia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbRiordinaSottoSoglia.ForeColor = System.Drawing.Color.Black
        Me._rdbRiordinaSottoSoglia.Location = New System.Drawing.Point(18, 149)
        Me._rdbRiordinaSottoSoglia.Name = "_rdbRiordinaSottoSoglia"
        Me._rdbRiordinaSottoSoglia.Size = New System.Drawing.Size(237, 24)
        Me._rdbRiordinaSottoSoglia.TabIndex = 5
        Me._rdbRiordinaSottoSoglia.Text = "Se la giacenza scende sotto"
        Me._rdbRiordinaSottoSoglia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbRiordinaSottoSoglia.UseVisualStyleBackColor = False
        '
        '_lblValoreMantieniGiacenza
        '
        Me._lblValoreMantieniGiacenza.BackColor = System.Drawing.SystemColors.Window
        Me._lblValoreMantieniGiacenza.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblValoreMantieniGiacenza.ForeColor = System.Drawing.Color.Black
        Me._lblValoreMantieniGiacenza.Location = New System.Drawing.Point(261, 119)
        Me._lblValoreMantieniGiacenza.Name = "_lblValoreMantieniGiacenza"
        Me._lblValoreMantieniGiacenza.Size = New System.Drawing.Size(92, 24)
        Me._lblValoreMantieniGiacenza.TabIndex = 8
        Me._lblValoreMantieniGiacenza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescRiordinaDi
        '
        Me._lblDescRiordinaDi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblDescRiordinaDi.ForeColor = System.Drawing.Color.Black
        Me._lblDescRiordinaDi.Location = New System.Drawing.Point(359, 149)
        Me._lblDescRiordinaDi.Name = "_lblDescRiordinaDi"
        Me._lblDescRiordinaDi.Size = New System.Drawing.Size(100, 24)
        Me._lblDescRiordinaDi.TabIndex = 10
        Me._lblDescRiordinaDi.Text = "riordina di"
        Me._lblDescRiordinaDi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblValoreScortaSicurezzaGiorni
        '
        Me._lblValoreScortaSicurezzaGiorni.BackColor = System.Drawing.SystemColors.Window
        Me._lblValoreScortaSicurezzaGiorni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblValoreScortaSicurezzaGiorni.ForeColor = System.Drawing.Color.Black
        Me._lblValoreScortaSicurezzaGiorni.Location = New System.Drawing.Point(465, 209)
        Me._lblValoreScortaSicurezzaGiorni.Name = "_lblValoreScortaSicurezzaGiorni"
        Me._lblValoreScortaSicurezzaGiorni.Size = New System.Drawing.Size(92, 24)
        Me._lblValoreScortaSicurezzaGiorni.TabIndex = 15
        Me._lblValoreScortaSicurezzaGiorni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbRiordinoOttimizzato
        '
        Me._rdbRiordinoOttimizzato.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbRiordinoOttimizzato.ForeColor = System.Drawing.Color.Black
        Me._rdbRiordinoOttimizzato.Location = New System.Drawing.Point(18, 179)
        Me._rdbRiordinoOttimizzato.Name = "_rdbRiordinoOttimizzato"
        Me._rdbRiordinoOttimizzato.Size = New System.Drawing.Size(237, 24)
        Me._rdbRiordinoOttimizzato.TabIndex = 6
        Me._rdbRiordinoOttimizzato.Text = "Riordino ottimizzato"
        Me._rdbRiordinoOttimizzato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbRiordinoOttimizzato.UseVisualStyleBackColor = False
        '
        '_lblValoreScortaSicurezzaUnita
        '
        Me._lblValoreScortaSicurezzaUnita.BackColor = System.Drawing.SystemColors.Window
        Me._lblValoreScortaSicurezzaUnita.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblValoreScortaSicurezzaUnita.ForeColor = System.Drawing.Color.Black
        Me._lblValoreScortaSicurezzaUnita.Location = New System.Drawing.Point(465, 179)
        Me._lblValoreScortaSicurezzaUnita.Name = "_lblValoreScortaSicurezzaUnita"
        Me._lblValoreScortaSicurezzaUnita.Size = New System.Drawing.Size(92, 24)
        Me._lblValoreScortaSicurezzaUnita.TabIndex = 13
        Me._lblValoreScortaSicurezzaUnita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbMantieniGiacenza
        '
        Me._rdbMantieniGiacenza.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbMantieniGiacenza.ForeColor = System.Drawing.Color.Black
        Me._rdbMantieniGiacenza.Location = New System.Drawing.Point(18, 119)
        Me._rdbMantieniGiacenza.Name = "_rdbMantieniGiacenza"
        Me._rdbMantieniGiacenza.Size = New System.Drawing.Size(237, 24)
        Me._rdbMantieniGiacenza.TabIndex = 4
        Me._rdbMantieniGiacenza.Text = "Mantieni la giacenza a"
        Me._rdbMantieniGiacenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbMantieniGiacenza.UseVisualStyleBackColor = False
        '
        '_lblValoreRiordinaDi
        '
        Me._lblValoreRiordinaDi.BackColor = System.Drawing.SystemColors.Window
        Me._lblValoreRiordinaDi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblValoreRiordinaDi.ForeColor = System.Drawing.Color.Black
        Me._lblValoreRiordinaDi.Location = New System.Drawing.Point(465, 149)
        Me._lblValoreRiordinaDi.Name = "_lblValoreRiordinaDi"
        Me._lblValoreRiordinaDi.Size = New System.Drawing.Size(92, 24)
        Me._lblValoreRiordinaDi.TabIndex = 11
        Me._lblValoreRiordinaDi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblValoreSogliaRiordino
        '
        Me._lblValoreSogliaRiordino.BackColor = System.Drawing.SystemColors.Window
        Me._lblValoreSogliaRiordino.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblValoreSogliaRiordino.ForeColor = System.Drawing.Color.Black
        Me._lblValoreSogliaRiordino.Location = New System.Drawing.Point(261, 149)
        Me._lblValoreSogliaRiordino.Name = "_lblValoreSogliaRiordino"
        Me._lblValoreSogliaRiordino.Size = New System.Drawing.Size(92, 24)
        Me._lblValoreSogliaRiordino.TabIndex = 9
        Me._lblValoreSogliaRiordino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbRiordinaSempre
        '
        Me._rdbRiordinaSempre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbRiordinaSempre.ForeColor = System.Drawing.Color.Black
        Me._rdbRiordinaSempre.Location = New System.Drawing.Point(18, 89)
        Me._rdbRiordinaSempre.Name = "_rdbRiordinaSempre"
        Me._rdbRiordinaSempre.Size = New System.Drawing.Size(237, 24)
        Me._rdbRiordinaSempre.TabIndex = 3
        Me._rdbRiordinaSempre.Text = "Riordina sempre"
        Me._rdbRiordinaSempre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbRiordinaSempre.UseVisualStyleBackColor = False
        '
        '_grbInformazioniArticolo
        '
        Me._grbInformazioniArticolo.Controls.Add(Me._lblDenominazione)
        Me._grbInformazioniArticolo.Controls.Add(Me._lblDescDenominazione)
        Me._grbInformazioniArticolo.Controls.Add(Me._lblCodice)
        Me._grbInformazioniArticolo.Controls.Add(Me._lblDescCodice)
        Me._grbInformazioniArticolo.ForeColor = System.Drawing.Color.White
        Me._grbInformazioniArticolo.Location = New System.Drawing.Point(12, 16)
        Me._grbInformazioniArticolo.Name = "_grbInformazioniArticolo"
        Me._grbInformazioniArticolo.Size = New System.Drawing.Size(578, 93)
        Me._grbInformazioniArticolo.TabIndex = 4
        Me._grbInformazioniArticolo.TabStop = False
        Me._grbInformazioniArticolo.Text = "   Informazioni articolo   "
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me._lblDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDenominazione.ForeColor = System.Drawing.Color.Black
        Me._lblDenominazione.Location = New System.Drawing.Point(178, 53)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(307, 21)
        Me._lblDenominazione.TabIndex = 3
        Me._lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescDenominazione
        '
        Me._lblDescDenominazione.AutoSize = True
        Me._lblDescDenominazione.Location = New System.Drawing.Point(175, 31)
        Me._lblDescDenominazione.Name = "_lblDescDenominazione"
        Me._lblDescDenominazione.Size = New System.Drawing.Size(80, 13)
        Me._lblDescDenominazione.TabIndex = 2
        Me._lblDescDenominazione.Text = "Denominazione"
        '
        '_lblCodice
        '
        Me._lblCodice.BackColor = System.Drawing.SystemColors.Window
        Me._lblCodice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodice.ForeColor = System.Drawing.Color.Black
        Me._lblCodice.Location = New System.Drawing.Point(18, 53)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(147, 21)
        Me._lblCodice.TabIndex = 1
        Me._lblCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescCodice
        '
        Me._lblDescCodice.AutoSize = True
        Me._lblDescCodice.Location = New System.Drawing.Point(15, 31)
        Me._lblDescCodice.Name = "_lblDescCodice"
        Me._lblDescCodice.Size = New System.Drawing.Size(40, 13)
        Me._lblDescCodice.TabIndex = 0
        Me._lblDescCodice.Text = "Codice"
        '
        '_btnConferma
        '
        Me._btnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnConferma.ForeColor = System.Drawing.Color.White
        Me._btnConferma.Location = New System.Drawing.Point(12, 385)
        Me._btnConferma.Name = "_btnConferma"
        Me._btnConferma.Size = New System.Drawing.Size(72, 32)
        Me._btnConferma.TabIndex = 7
        Me._btnConferma.Text = "Conferma"
        Me._btnConferma.UseVisualStyleBackColor = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnnulla.ForeColor = System.Drawing.Color.White
        Me._btnAnnulla.Location = New System.Drawing.Point(90, 385)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._btnAnnulla.TabIndex = 8
        Me._btnAnnulla.Text = "Annulla"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        'A036_ParametriOrdineArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(604, 426)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._grbSelezioneParametri)
        Me.Controls.Add(Me._grbInformazioniArticolo)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._btnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A036_ParametriOrdineArticolo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbSelezioneParametri.ResumeLayout(False)
        Me._grbSelezioneParametri.PerformLayout()
        Me._grbInformazioniArticolo.ResumeLayout(False)
        Me._grbInformazioniArticolo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _grbSelezioneParametri As System.Windows.Forms.GroupBox
    Friend WithEvents _lblLottoMinimoFornitore As System.Windows.Forms.Label
    Friend WithEvents _lblScortaSicurezzaGiorni As System.Windows.Forms.Label
    Friend WithEvents _lblDescLottoMinimoFornitore As System.Windows.Forms.Label
    Friend WithEvents _lblScortaSicurezzaUnita As System.Windows.Forms.Label
    Friend WithEvents _lblTipoRiordino As System.Windows.Forms.Label
    Friend WithEvents _rdbNessunRiordino As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbRiordinaSoloVenduto As System.Windows.Forms.RadioButton
    Friend WithEvents _lblValoreRiordinaSempre As System.Windows.Forms.Label
    Friend WithEvents _rdbRiordinaSottoSoglia As System.Windows.Forms.RadioButton
    Friend WithEvents _lblValoreMantieniGiacenza As System.Windows.Forms.Label
    Friend WithEvents _lblDescRiordinaDi As System.Windows.Forms.Label
    Friend WithEvents _lblValoreScortaSicurezzaGiorni As System.Windows.Forms.Label
    Friend WithEvents _rdbRiordinoOttimizzato As System.Windows.Forms.RadioButton
    Friend WithEvents _lblValoreScortaSicurezzaUnita As System.Windows.Forms.Label
    Friend WithEvents _rdbMantieniGiacenza As System.Windows.Forms.RadioButton
    Friend WithEvents _lblValoreRiordinaDi As System.Windows.Forms.Label
    Friend WithEvents _lblValoreSogliaRiordino As System.Windows.Forms.Label
    Friend WithEvents _rdbRiordinaSempre As System.Windows.Forms.RadioButton
    Friend WithEvents _grbInformazioniArticolo As System.Windows.Forms.GroupBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblDescDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodice As System.Windows.Forms.Label
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
End Class
