<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A183_MapTouch_Prenotazioni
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblDescNomePrenotazione = New System.Windows.Forms.Label
        Me._btnInserisciPrenotazione = New System.Windows.Forms.Button
        Me._dgvPrenotazioni = New System.Windows.Forms.DataGridView
        Me._lblDescPersone = New System.Windows.Forms.Label
        Me._lblDescPerIl = New System.Windows.Forms.Label
        Me._btn1Diretto = New System.Windows.Forms.Button
        Me._lblPersone = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._btnDecOrario = New System.Windows.Forms.Button
        Me._btnIncOrario = New System.Windows.Forms.Button
        Me._lblOrario = New System.Windows.Forms.Label
        Me._lblNomePrenotazione = New System.Windows.Forms.Label
        Me._btn3Diretti = New System.Windows.Forms.Button
        Me._btn2Diretti = New System.Windows.Forms.Button
        Me._btn4Diretti = New System.Windows.Forms.Button
        Me._btnXDiretti = New System.Windows.Forms.Button
        Me._lblDescSenzaPrenotazione = New System.Windows.Forms.Label
        Me._timerAggiorna = New System.Windows.Forms.Timer(Me.components)
        Me._btnClienteNoto = New System.Windows.Forms.Button
        Me._rdbNessunFiltro = New System.Windows.Forms.RadioButton
        Me._rdbMappaCorrente = New System.Windows.Forms.RadioButton
        Me._rdbSoloTavoloSelezionato = New System.Windows.Forms.RadioButton
        Me._lblCodiceClienteNoto = New System.Windows.Forms.Label
        Me._gb_filtri = New System.Windows.Forms.GroupBox
        Me._gb_prenotazione = New System.Windows.Forms.GroupBox
        Me._lblData = New System.Windows.Forms.Label
        Me._gb_stampe = New System.Windows.Forms.GroupBox
        Me._cmbStampantiDiSistema = New System.Windows.Forms.ComboBox
        Me._rb_tavoli = New System.Windows.Forms.RadioButton
        Me._rb_prenotazioni = New System.Windows.Forms.RadioButton
        Me._bn_Anteprima = New System.Windows.Forms.Button
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me._dgvPrenotazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_filtri.SuspendLayout()
        Me._gb_prenotazione.SuspendLayout()
        Me._gb_stampe.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(780, 438)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(128, 44)
        Me._bnAnnulla.TabIndex = 10
        Me._bnAnnulla.Text = "ESCI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblDescNomePrenotazione
        '
        Me._lblDescNomePrenotazione.ForeColor = System.Drawing.Color.White
        Me._lblDescNomePrenotazione.Location = New System.Drawing.Point(10, 21)
        Me._lblDescNomePrenotazione.Name = "_lblDescNomePrenotazione"
        Me._lblDescNomePrenotazione.Size = New System.Drawing.Size(264, 20)
        Me._lblDescNomePrenotazione.TabIndex = 0
        Me._lblDescNomePrenotazione.Text = "NOME "
        '
        '_btnInserisciPrenotazione
        '
        Me._btnInserisciPrenotazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInserisciPrenotazione.ForeColor = System.Drawing.Color.White
        Me._btnInserisciPrenotazione.Location = New System.Drawing.Point(311, 109)
        Me._btnInserisciPrenotazione.Name = "_btnInserisciPrenotazione"
        Me._btnInserisciPrenotazione.Size = New System.Drawing.Size(140, 55)
        Me._btnInserisciPrenotazione.TabIndex = 11
        Me._btnInserisciPrenotazione.Text = "INSERISCI PRENOTAZIONE"
        Me._btnInserisciPrenotazione.UseVisualStyleBackColor = False
        '
        '_dgvPrenotazioni
        '
        Me._dgvPrenotazioni.AllowUserToAddRows = False
        Me._dgvPrenotazioni.AllowUserToDeleteRows = False
        Me._dgvPrenotazioni.AllowUserToResizeColumns = False
        Me._dgvPrenotazioni.AllowUserToResizeRows = False
        Me._dgvPrenotazioni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPrenotazioni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvPrenotazioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvPrenotazioni.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvPrenotazioni.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvPrenotazioni.Location = New System.Drawing.Point(9, 7)
        Me._dgvPrenotazioni.Name = "_dgvPrenotazioni"
        Me._dgvPrenotazioni.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPrenotazioni.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvPrenotazioni.RowHeadersVisible = False
        Me._dgvPrenotazioni.RowTemplate.Height = 30
        Me._dgvPrenotazioni.RowTemplate.ReadOnly = True
        Me._dgvPrenotazioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvPrenotazioni.Size = New System.Drawing.Size(899, 396)
        Me._dgvPrenotazioni.TabIndex = 0
        '
        '_lblDescPersone
        '
        Me._lblDescPersone.ForeColor = System.Drawing.Color.White
        Me._lblDescPersone.Location = New System.Drawing.Point(10, 70)
        Me._lblDescPersone.Name = "_lblDescPersone"
        Me._lblDescPersone.Size = New System.Drawing.Size(78, 20)
        Me._lblDescPersone.TabIndex = 3
        Me._lblDescPersone.Text = "N° PERSONE"
        '
        '_lblDescPerIl
        '
        Me._lblDescPerIl.ForeColor = System.Drawing.Color.White
        Me._lblDescPerIl.Location = New System.Drawing.Point(102, 70)
        Me._lblDescPerIl.Name = "_lblDescPerIl"
        Me._lblDescPerIl.Size = New System.Drawing.Size(135, 20)
        Me._lblDescPerIl.TabIndex = 5
        Me._lblDescPerIl.Text = "PER IL"
        '
        '_btn1Diretto
        '
        Me._btn1Diretto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn1Diretto.Enabled = False
        Me._btn1Diretto.ForeColor = System.Drawing.Color.White
        Me._btn1Diretto.Location = New System.Drawing.Point(820, 430)
        Me._btn1Diretto.Name = "_btn1Diretto"
        Me._btn1Diretto.Size = New System.Drawing.Size(13, 10)
        Me._btn1Diretto.TabIndex = 4
        Me._btn1Diretto.Text = "1 PERSONA"
        Me._btn1Diretto.UseVisualStyleBackColor = False
        Me._btn1Diretto.Visible = False
        '
        '_lblPersone
        '
        Me._lblPersone.BackColor = System.Drawing.Color.White
        Me._lblPersone.ForeColor = System.Drawing.Color.Black
        Me._lblPersone.Location = New System.Drawing.Point(13, 87)
        Me._lblPersone.Name = "_lblPersone"
        Me._lblPersone.Size = New System.Drawing.Size(75, 20)
        Me._lblPersone.TabIndex = 4
        Me._lblPersone.Text = "2"
        Me._lblPersone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "ALLE"
        '
        '_btnDecOrario
        '
        Me._btnDecOrario.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnDecOrario.ForeColor = System.Drawing.Color.White
        Me._btnDecOrario.Location = New System.Drawing.Point(12, 132)
        Me._btnDecOrario.Name = "_btnDecOrario"
        Me._btnDecOrario.Size = New System.Drawing.Size(72, 32)
        Me._btnDecOrario.TabIndex = 8
        Me._btnDecOrario.Text = "<"
        Me._btnDecOrario.UseVisualStyleBackColor = False
        '
        '_btnIncOrario
        '
        Me._btnIncOrario.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnIncOrario.ForeColor = System.Drawing.Color.White
        Me._btnIncOrario.Location = New System.Drawing.Point(232, 133)
        Me._btnIncOrario.Name = "_btnIncOrario"
        Me._btnIncOrario.Size = New System.Drawing.Size(72, 32)
        Me._btnIncOrario.TabIndex = 10
        Me._btnIncOrario.Text = ">"
        Me._btnIncOrario.UseVisualStyleBackColor = False
        '
        '_lblOrario
        '
        Me._lblOrario.BackColor = System.Drawing.Color.Blue
        Me._lblOrario.ForeColor = System.Drawing.Color.White
        Me._lblOrario.Location = New System.Drawing.Point(90, 138)
        Me._lblOrario.Name = "_lblOrario"
        Me._lblOrario.Size = New System.Drawing.Size(136, 20)
        Me._lblOrario.TabIndex = 9
        Me._lblOrario.Text = "00:00"
        Me._lblOrario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNomePrenotazione
        '
        Me._lblNomePrenotazione.BackColor = System.Drawing.Color.White
        Me._lblNomePrenotazione.ForeColor = System.Drawing.Color.Black
        Me._lblNomePrenotazione.Location = New System.Drawing.Point(13, 41)
        Me._lblNomePrenotazione.Name = "_lblNomePrenotazione"
        Me._lblNomePrenotazione.Size = New System.Drawing.Size(292, 20)
        Me._lblNomePrenotazione.TabIndex = 1
        Me._lblNomePrenotazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btn3Diretti
        '
        Me._btn3Diretti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn3Diretti.Enabled = False
        Me._btn3Diretti.ForeColor = System.Drawing.Color.White
        Me._btn3Diretti.Location = New System.Drawing.Point(877, 430)
        Me._btn3Diretti.Name = "_btn3Diretti"
        Me._btn3Diretti.Size = New System.Drawing.Size(13, 10)
        Me._btn3Diretti.TabIndex = 7
        Me._btn3Diretti.Text = "3 PERSONE"
        Me._btn3Diretti.UseVisualStyleBackColor = False
        Me._btn3Diretti.Visible = False
        '
        '_btn2Diretti
        '
        Me._btn2Diretti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn2Diretti.Enabled = False
        Me._btn2Diretti.ForeColor = System.Drawing.Color.White
        Me._btn2Diretti.Location = New System.Drawing.Point(839, 430)
        Me._btn2Diretti.Name = "_btn2Diretti"
        Me._btn2Diretti.Size = New System.Drawing.Size(13, 10)
        Me._btn2Diretti.TabIndex = 5
        Me._btn2Diretti.Text = "2 PERSONE"
        Me._btn2Diretti.UseVisualStyleBackColor = False
        Me._btn2Diretti.Visible = False
        '
        '_btn4Diretti
        '
        Me._btn4Diretti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn4Diretti.Enabled = False
        Me._btn4Diretti.ForeColor = System.Drawing.Color.White
        Me._btn4Diretti.Location = New System.Drawing.Point(858, 430)
        Me._btn4Diretti.Name = "_btn4Diretti"
        Me._btn4Diretti.Size = New System.Drawing.Size(13, 10)
        Me._btn4Diretti.TabIndex = 6
        Me._btn4Diretti.Text = "4 PERSONE"
        Me._btn4Diretti.UseVisualStyleBackColor = False
        Me._btn4Diretti.Visible = False
        '
        '_btnXDiretti
        '
        Me._btnXDiretti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnXDiretti.Enabled = False
        Me._btnXDiretti.ForeColor = System.Drawing.Color.White
        Me._btnXDiretti.Location = New System.Drawing.Point(896, 430)
        Me._btnXDiretti.Name = "_btnXDiretti"
        Me._btnXDiretti.Size = New System.Drawing.Size(15, 10)
        Me._btnXDiretti.TabIndex = 8
        Me._btnXDiretti.Text = "n° PERSONE"
        Me._btnXDiretti.UseVisualStyleBackColor = False
        Me._btnXDiretti.Visible = False
        '
        '_lblDescSenzaPrenotazione
        '
        Me._lblDescSenzaPrenotazione.Enabled = False
        Me._lblDescSenzaPrenotazione.ForeColor = System.Drawing.Color.White
        Me._lblDescSenzaPrenotazione.Location = New System.Drawing.Point(917, 429)
        Me._lblDescSenzaPrenotazione.Name = "_lblDescSenzaPrenotazione"
        Me._lblDescSenzaPrenotazione.Size = New System.Drawing.Size(10, 10)
        Me._lblDescSenzaPrenotazione.TabIndex = 9
        Me._lblDescSenzaPrenotazione.Text = "SENZA PRENOTAZIONE"
        Me._lblDescSenzaPrenotazione.Visible = False
        '
        '_timerAggiorna
        '
        Me._timerAggiorna.Interval = 1000
        '
        '_btnClienteNoto
        '
        Me._btnClienteNoto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnClienteNoto.ForeColor = System.Drawing.Color.White
        Me._btnClienteNoto.Location = New System.Drawing.Point(311, 19)
        Me._btnClienteNoto.Name = "_btnClienteNoto"
        Me._btnClienteNoto.Size = New System.Drawing.Size(140, 43)
        Me._btnClienteNoto.TabIndex = 2
        Me._btnClienteNoto.Text = "CLIENTE NOTO"
        Me._btnClienteNoto.UseVisualStyleBackColor = False
        '
        '_rdbNessunFiltro
        '
        Me._rdbNessunFiltro.AutoSize = True
        Me._rdbNessunFiltro.Checked = True
        Me._rdbNessunFiltro.Location = New System.Drawing.Point(6, 19)
        Me._rdbNessunFiltro.Name = "_rdbNessunFiltro"
        Me._rdbNessunFiltro.Size = New System.Drawing.Size(78, 17)
        Me._rdbNessunFiltro.TabIndex = 0
        Me._rdbNessunFiltro.TabStop = True
        Me._rdbNessunFiltro.Text = "NESSUNO"
        Me._rdbNessunFiltro.UseVisualStyleBackColor = True
        '
        '_rdbMappaCorrente
        '
        Me._rdbMappaCorrente.AutoSize = True
        Me._rdbMappaCorrente.Location = New System.Drawing.Point(6, 36)
        Me._rdbMappaCorrente.Name = "_rdbMappaCorrente"
        Me._rdbMappaCorrente.Size = New System.Drawing.Size(157, 17)
        Me._rdbMappaCorrente.TabIndex = 1
        Me._rdbMappaCorrente.Text = "SOLO MAPPA CORRENTE"
        Me._rdbMappaCorrente.UseVisualStyleBackColor = True
        '
        '_rdbSoloTavoloSelezionato
        '
        Me._rdbSoloTavoloSelezionato.AutoSize = True
        Me._rdbSoloTavoloSelezionato.Location = New System.Drawing.Point(6, 54)
        Me._rdbSoloTavoloSelezionato.Name = "_rdbSoloTavoloSelezionato"
        Me._rdbSoloTavoloSelezionato.Size = New System.Drawing.Size(178, 17)
        Me._rdbSoloTavoloSelezionato.TabIndex = 2
        Me._rdbSoloTavoloSelezionato.Text = "SOLO TAVOLO SELEZIONATO"
        Me._rdbSoloTavoloSelezionato.UseVisualStyleBackColor = True
        '
        '_lblCodiceClienteNoto
        '
        Me._lblCodiceClienteNoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblCodiceClienteNoto.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceClienteNoto.Location = New System.Drawing.Point(801, 420)
        Me._lblCodiceClienteNoto.Name = "_lblCodiceClienteNoto"
        Me._lblCodiceClienteNoto.Size = New System.Drawing.Size(13, 20)
        Me._lblCodiceClienteNoto.TabIndex = 3
        Me._lblCodiceClienteNoto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceClienteNoto.Visible = False
        '
        '_gb_filtri
        '
        Me._gb_filtri.Controls.Add(Me._rdbNessunFiltro)
        Me._gb_filtri.Controls.Add(Me._rdbMappaCorrente)
        Me._gb_filtri.Controls.Add(Me._rdbSoloTavoloSelezionato)
        Me._gb_filtri.ForeColor = System.Drawing.Color.White
        Me._gb_filtri.Location = New System.Drawing.Point(478, 411)
        Me._gb_filtri.Name = "_gb_filtri"
        Me._gb_filtri.Size = New System.Drawing.Size(279, 83)
        Me._gb_filtri.TabIndex = 2
        Me._gb_filtri.TabStop = False
        Me._gb_filtri.Text = "FILTRI"
        '
        '_gb_prenotazione
        '
        Me._gb_prenotazione.Controls.Add(Me._lblData)
        Me._gb_prenotazione.Controls.Add(Me._btnDecOrario)
        Me._gb_prenotazione.Controls.Add(Me._lblOrario)
        Me._gb_prenotazione.Controls.Add(Me._btnIncOrario)
        Me._gb_prenotazione.Controls.Add(Me._lblPersone)
        Me._gb_prenotazione.Controls.Add(Me._lblDescPerIl)
        Me._gb_prenotazione.Controls.Add(Me._lblNomePrenotazione)
        Me._gb_prenotazione.Controls.Add(Me._lblDescNomePrenotazione)
        Me._gb_prenotazione.Controls.Add(Me._btnClienteNoto)
        Me._gb_prenotazione.Controls.Add(Me._lblDescPersone)
        Me._gb_prenotazione.Controls.Add(Me.Label1)
        Me._gb_prenotazione.Controls.Add(Me._btnInserisciPrenotazione)
        Me._gb_prenotazione.ForeColor = System.Drawing.Color.White
        Me._gb_prenotazione.Location = New System.Drawing.Point(9, 409)
        Me._gb_prenotazione.Name = "_gb_prenotazione"
        Me._gb_prenotazione.Size = New System.Drawing.Size(463, 187)
        Me._gb_prenotazione.TabIndex = 1
        Me._gb_prenotazione.TabStop = False
        Me._gb_prenotazione.Text = "PRENOTAZIONE"
        '
        '_lblData
        '
        Me._lblData.BackColor = System.Drawing.Color.Blue
        Me._lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblData.ForeColor = System.Drawing.Color.White
        Me._lblData.Location = New System.Drawing.Point(94, 87)
        Me._lblData.Name = "_lblData"
        Me._lblData.Size = New System.Drawing.Size(211, 20)
        Me._lblData.TabIndex = 6
        Me._lblData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_gb_stampe
        '
        Me._gb_stampe.Controls.Add(Me._cmbStampantiDiSistema)
        Me._gb_stampe.Controls.Add(Me._rb_tavoli)
        Me._gb_stampe.Controls.Add(Me._rb_prenotazioni)
        Me._gb_stampe.Controls.Add(Me._bn_Anteprima)
        Me._gb_stampe.ForeColor = System.Drawing.Color.White
        Me._gb_stampe.Location = New System.Drawing.Point(478, 496)
        Me._gb_stampe.Name = "_gb_stampe"
        Me._gb_stampe.Size = New System.Drawing.Size(428, 100)
        Me._gb_stampe.TabIndex = 28
        Me._gb_stampe.TabStop = False
        Me._gb_stampe.Text = "STAMPE"
        '
        '_cmbStampantiDiSistema
        '
        Me._cmbStampantiDiSistema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbStampantiDiSistema.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbStampantiDiSistema.Location = New System.Drawing.Point(11, 70)
        Me._cmbStampantiDiSistema.Name = "_cmbStampantiDiSistema"
        Me._cmbStampantiDiSistema.Size = New System.Drawing.Size(411, 21)
        Me._cmbStampantiDiSistema.TabIndex = 18
        '
        '_rb_tavoli
        '
        Me._rb_tavoli.AutoSize = True
        Me._rb_tavoli.Location = New System.Drawing.Point(10, 44)
        Me._rb_tavoli.Name = "_rb_tavoli"
        Me._rb_tavoli.Size = New System.Drawing.Size(103, 17)
        Me._rb_tavoli.TabIndex = 4
        Me._rb_tavoli.Text = "SEGNA TAVOLI"
        Me._rb_tavoli.UseVisualStyleBackColor = True
        '
        '_rb_prenotazioni
        '
        Me._rb_prenotazioni.AutoSize = True
        Me._rb_prenotazioni.Checked = True
        Me._rb_prenotazioni.Location = New System.Drawing.Point(10, 21)
        Me._rb_prenotazioni.Name = "_rb_prenotazioni"
        Me._rb_prenotazioni.Size = New System.Drawing.Size(106, 17)
        Me._rb_prenotazioni.TabIndex = 17
        Me._rb_prenotazioni.TabStop = True
        Me._rb_prenotazioni.Text = "PRENOTAZIONI"
        Me._rb_prenotazioni.UseVisualStyleBackColor = True
        '
        '_bn_Anteprima
        '
        Me._bn_Anteprima.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Anteprima.ForeColor = System.Drawing.Color.White
        Me._bn_Anteprima.Location = New System.Drawing.Point(282, 18)
        Me._bn_Anteprima.Name = "_bn_Anteprima"
        Me._bn_Anteprima.Size = New System.Drawing.Size(140, 43)
        Me._bn_Anteprima.TabIndex = 16
        Me._bn_Anteprima.Text = "ANTEPRIMA"
        Me._bn_Anteprima.UseVisualStyleBackColor = False
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DATA"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "DATA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "NOME"
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "NOME"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 190
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "NUMERO"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column3.HeaderText = "X"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "TAVOLO"
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column4.HeaderText = "TAVOLO"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 70
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "STATO"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column5.HeaderText = "STATO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 160
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "FN1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.Width = 120
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "FN2"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.White
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "FN3"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Red
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "ID"
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column9.HeaderText = "ID"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Visible = False
        Me.Column9.Width = 70
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "DATAPRENOTAZIONE"
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column10.HeaderText = "DATAPRENOTAZIONE"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Visible = False
        Me.Column10.Width = 120
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "DATAAPERTURA"
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column11.HeaderText = "DATAAPERTURA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Visible = False
        Me.Column11.Width = 120
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "DATACHIUSURA"
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column12.HeaderText = "DATACHIUSURA"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Visible = False
        Me.Column12.Width = 120
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "STATOPRENOTAZIONE"
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column13.HeaderText = "STATOPRENOTAZIONE"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Visible = False
        Me.Column13.Width = 120
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "CODICECLIENTE"
        Me.Column14.HeaderText = "CODICECLIENTE"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Visible = False
        '
        'A183_MapTouch_Prenotazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(918, 608)
        Me.Controls.Add(Me._gb_stampe)
        Me.Controls.Add(Me._gb_prenotazione)
        Me.Controls.Add(Me._gb_filtri)
        Me.Controls.Add(Me._lblCodiceClienteNoto)
        Me.Controls.Add(Me._lblDescSenzaPrenotazione)
        Me.Controls.Add(Me._btnXDiretti)
        Me.Controls.Add(Me._btn4Diretti)
        Me.Controls.Add(Me._btn2Diretti)
        Me.Controls.Add(Me._btn3Diretti)
        Me.Controls.Add(Me._btn1Diretto)
        Me.Controls.Add(Me._dgvPrenotazioni)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A183_MapTouch_Prenotazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvPrenotazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_filtri.ResumeLayout(False)
        Me._gb_filtri.PerformLayout()
        Me._gb_prenotazione.ResumeLayout(False)
        Me._gb_stampe.ResumeLayout(False)
        Me._gb_stampe.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblDescNomePrenotazione As System.Windows.Forms.Label
    Friend WithEvents _btnInserisciPrenotazione As System.Windows.Forms.Button
    Friend WithEvents _dgvPrenotazioni As System.Windows.Forms.DataGridView
    Friend WithEvents _lblDescPersone As System.Windows.Forms.Label
    Friend WithEvents _lblDescPerIl As System.Windows.Forms.Label
    Friend WithEvents _btn1Diretto As System.Windows.Forms.Button
    Friend WithEvents _lblPersone As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _btnDecOrario As System.Windows.Forms.Button
    Friend WithEvents _btnIncOrario As System.Windows.Forms.Button
    Friend WithEvents _lblOrario As System.Windows.Forms.Label
    Friend WithEvents _lblNomePrenotazione As System.Windows.Forms.Label
    Friend WithEvents _btn3Diretti As System.Windows.Forms.Button
    Friend WithEvents _btn2Diretti As System.Windows.Forms.Button
    Friend WithEvents _btn4Diretti As System.Windows.Forms.Button
    Friend WithEvents _btnXDiretti As System.Windows.Forms.Button
    Friend WithEvents _lblDescSenzaPrenotazione As System.Windows.Forms.Label
    Friend WithEvents _timerAggiorna As System.Windows.Forms.Timer
    Friend WithEvents _btnClienteNoto As System.Windows.Forms.Button
    Friend WithEvents _rdbNessunFiltro As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbMappaCorrente As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSoloTavoloSelezionato As System.Windows.Forms.RadioButton
    Friend WithEvents _lblCodiceClienteNoto As System.Windows.Forms.Label
    Friend WithEvents _gb_filtri As System.Windows.Forms.GroupBox
    Friend WithEvents _gb_prenotazione As System.Windows.Forms.GroupBox
    Friend WithEvents _lblData As System.Windows.Forms.Label
    Friend WithEvents _gb_stampe As System.Windows.Forms.GroupBox
    Friend WithEvents _rb_tavoli As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_prenotazioni As System.Windows.Forms.RadioButton
    Friend WithEvents _bn_Anteprima As System.Windows.Forms.Button
    Friend WithEvents _cmbStampantiDiSistema As System.Windows.Forms.ComboBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
