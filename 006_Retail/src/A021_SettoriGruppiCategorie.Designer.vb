<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A021_SettoriGruppiCategorie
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
        Me._lstSettori = New System.Windows.Forms.ListBox
        Me._lstGruppi = New System.Windows.Forms.ListBox
        Me._lstCategorie = New System.Windows.Forms.ListBox
        Me._lblCodiceSettore = New System.Windows.Forms.Label
        Me._lblCodiceGruppo = New System.Windows.Forms.Label
        Me._lblCodiceCategoria = New System.Windows.Forms.Label
        Me._grbSettori = New System.Windows.Forms.GroupBox
        Me._lblDenominazioneSettore = New System.Windows.Forms.Label
        Me._btnAnnullaSettore = New System.Windows.Forms.Button
        Me._btnEliminaSettore = New System.Windows.Forms.Button
        Me._btnInserisciSettore = New System.Windows.Forms.Button
        Me._txtDenominazioneSettore = New System.Windows.Forms.TextBox
        Me._grbGruppi = New System.Windows.Forms.GroupBox
        Me._chkCambiaSettore = New System.Windows.Forms.CheckBox
        Me._lblDenominazioneGruppi = New System.Windows.Forms.Label
        Me._btnAnnullaGruppo = New System.Windows.Forms.Button
        Me._btnEliminaGruppo = New System.Windows.Forms.Button
        Me._btnInserisciGruppo = New System.Windows.Forms.Button
        Me._txtDenominazioneGruppo = New System.Windows.Forms.TextBox
        Me._grbCategorie = New System.Windows.Forms.GroupBox
        Me._chkCambiaGruppo = New System.Windows.Forms.CheckBox
        Me._chkScalaSempre = New System.Windows.Forms.CheckBox
        Me._lblReparto = New System.Windows.Forms.Label
        Me._lblAliquota = New System.Windows.Forms.Label
        Me._lblAgio = New System.Windows.Forms.Label
        Me._lblDenominazioneCategorie = New System.Windows.Forms.Label
        Me._lblIdAliquota = New System.Windows.Forms.Label
        Me._btnAnnullaCategoria = New System.Windows.Forms.Button
        Me._btnEliminaCategoria = New System.Windows.Forms.Button
        Me._btnInserisciCategoria = New System.Windows.Forms.Button
        Me._txtReparto = New System.Windows.Forms.TextBox
        Me._txtDenominazioneCategoria = New System.Windows.Forms.TextBox
        Me._txtAgio = New System.Windows.Forms.TextBox
        Me._cmbAliquota = New System.Windows.Forms.ComboBox
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._grbSettori.SuspendLayout()
        Me._grbGruppi.SuspendLayout()
        Me._grbCategorie.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lstSettori
        '
        Me._lstSettori.FormattingEnabled = True
        Me._lstSettori.Location = New System.Drawing.Point(6, 39)
        Me._lstSettori.Name = "_lstSettori"
        Me._lstSettori.Size = New System.Drawing.Size(228, 238)
        Me._lstSettori.TabIndex = 1
        '
        '_lstGruppi
        '
        Me._lstGruppi.BackColor = System.Drawing.SystemColors.Control
        Me._lstGruppi.FormattingEnabled = True
        Me._lstGruppi.Location = New System.Drawing.Point(6, 39)
        Me._lstGruppi.Name = "_lstGruppi"
        Me._lstGruppi.Size = New System.Drawing.Size(228, 238)
        Me._lstGruppi.TabIndex = 1
        '
        '_lstCategorie
        '
        Me._lstCategorie.BackColor = System.Drawing.SystemColors.Control
        Me._lstCategorie.FormattingEnabled = True
        Me._lstCategorie.Location = New System.Drawing.Point(6, 39)
        Me._lstCategorie.Name = "_lstCategorie"
        Me._lstCategorie.Size = New System.Drawing.Size(228, 238)
        Me._lstCategorie.TabIndex = 1
        '
        '_lblCodiceSettore
        '
        Me._lblCodiceSettore.BackColor = System.Drawing.Color.Red
        Me._lblCodiceSettore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodiceSettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceSettore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCodiceSettore.Location = New System.Drawing.Point(84, 16)
        Me._lblCodiceSettore.Name = "_lblCodiceSettore"
        Me._lblCodiceSettore.Size = New System.Drawing.Size(150, 20)
        Me._lblCodiceSettore.TabIndex = 0
        Me._lblCodiceSettore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceSettore.Visible = False
        '
        '_lblCodiceGruppo
        '
        Me._lblCodiceGruppo.BackColor = System.Drawing.Color.Red
        Me._lblCodiceGruppo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodiceGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceGruppo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCodiceGruppo.Location = New System.Drawing.Point(84, 16)
        Me._lblCodiceGruppo.Name = "_lblCodiceGruppo"
        Me._lblCodiceGruppo.Size = New System.Drawing.Size(150, 20)
        Me._lblCodiceGruppo.TabIndex = 0
        Me._lblCodiceGruppo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceGruppo.Visible = False
        '
        '_lblCodiceCategoria
        '
        Me._lblCodiceCategoria.BackColor = System.Drawing.Color.Red
        Me._lblCodiceCategoria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodiceCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCodiceCategoria.Location = New System.Drawing.Point(84, 16)
        Me._lblCodiceCategoria.Name = "_lblCodiceCategoria"
        Me._lblCodiceCategoria.Size = New System.Drawing.Size(150, 20)
        Me._lblCodiceCategoria.TabIndex = 0
        Me._lblCodiceCategoria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceCategoria.Visible = False
        '
        '_grbSettori
        '
        Me._grbSettori.Controls.Add(Me._lblDenominazioneSettore)
        Me._grbSettori.Controls.Add(Me._btnAnnullaSettore)
        Me._grbSettori.Controls.Add(Me._btnEliminaSettore)
        Me._grbSettori.Controls.Add(Me._btnInserisciSettore)
        Me._grbSettori.Controls.Add(Me._txtDenominazioneSettore)
        Me._grbSettori.Controls.Add(Me._lstSettori)
        Me._grbSettori.Controls.Add(Me._lblCodiceSettore)
        Me._grbSettori.ForeColor = System.Drawing.Color.White
        Me._grbSettori.Location = New System.Drawing.Point(12, 12)
        Me._grbSettori.Name = "_grbSettori"
        Me._grbSettori.Size = New System.Drawing.Size(243, 518)
        Me._grbSettori.TabIndex = 0
        Me._grbSettori.TabStop = False
        Me._grbSettori.Text = "Settori"
        '
        '_lblDenominazioneSettore
        '
        Me._lblDenominazioneSettore.Location = New System.Drawing.Point(6, 283)
        Me._lblDenominazioneSettore.Name = "_lblDenominazioneSettore"
        Me._lblDenominazioneSettore.Size = New System.Drawing.Size(100, 23)
        Me._lblDenominazioneSettore.TabIndex = 2
        Me._lblDenominazioneSettore.Text = "Denominazione"
        Me._lblDenominazioneSettore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnAnnullaSettore
        '
        Me._btnAnnullaSettore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnnullaSettore.Enabled = False
        Me._btnAnnullaSettore.ForeColor = System.Drawing.Color.White
        Me._btnAnnullaSettore.Location = New System.Drawing.Point(162, 480)
        Me._btnAnnullaSettore.Name = "_btnAnnullaSettore"
        Me._btnAnnullaSettore.Size = New System.Drawing.Size(72, 32)
        Me._btnAnnullaSettore.TabIndex = 6
        Me._btnAnnullaSettore.Text = "Annulla"
        Me._btnAnnullaSettore.UseVisualStyleBackColor = False
        '
        '_btnEliminaSettore
        '
        Me._btnEliminaSettore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEliminaSettore.Enabled = False
        Me._btnEliminaSettore.ForeColor = System.Drawing.Color.White
        Me._btnEliminaSettore.Location = New System.Drawing.Point(84, 480)
        Me._btnEliminaSettore.Name = "_btnEliminaSettore"
        Me._btnEliminaSettore.Size = New System.Drawing.Size(72, 32)
        Me._btnEliminaSettore.TabIndex = 5
        Me._btnEliminaSettore.Text = "Elimina"
        Me._btnEliminaSettore.UseVisualStyleBackColor = False
        '
        '_btnInserisciSettore
        '
        Me._btnInserisciSettore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInserisciSettore.ForeColor = System.Drawing.Color.White
        Me._btnInserisciSettore.Location = New System.Drawing.Point(6, 480)
        Me._btnInserisciSettore.Name = "_btnInserisciSettore"
        Me._btnInserisciSettore.Size = New System.Drawing.Size(72, 32)
        Me._btnInserisciSettore.TabIndex = 4
        Me._btnInserisciSettore.Text = "Inserisci"
        Me._btnInserisciSettore.UseVisualStyleBackColor = False
        '
        '_txtDenominazioneSettore
        '
        Me._txtDenominazioneSettore.Location = New System.Drawing.Point(6, 309)
        Me._txtDenominazioneSettore.Name = "_txtDenominazioneSettore"
        Me._txtDenominazioneSettore.Size = New System.Drawing.Size(228, 20)
        Me._txtDenominazioneSettore.TabIndex = 3
        '
        '_grbGruppi
        '
        Me._grbGruppi.Controls.Add(Me._chkCambiaSettore)
        Me._grbGruppi.Controls.Add(Me._lblDenominazioneGruppi)
        Me._grbGruppi.Controls.Add(Me._btnAnnullaGruppo)
        Me._grbGruppi.Controls.Add(Me._btnEliminaGruppo)
        Me._grbGruppi.Controls.Add(Me._btnInserisciGruppo)
        Me._grbGruppi.Controls.Add(Me._txtDenominazioneGruppo)
        Me._grbGruppi.Controls.Add(Me._lstGruppi)
        Me._grbGruppi.Controls.Add(Me._lblCodiceGruppo)
        Me._grbGruppi.Enabled = False
        Me._grbGruppi.ForeColor = System.Drawing.Color.White
        Me._grbGruppi.Location = New System.Drawing.Point(261, 12)
        Me._grbGruppi.Name = "_grbGruppi"
        Me._grbGruppi.Size = New System.Drawing.Size(243, 518)
        Me._grbGruppi.TabIndex = 1
        Me._grbGruppi.TabStop = False
        Me._grbGruppi.Text = "Gruppi"
        '
        '_chkCambiaSettore
        '
        Me._chkCambiaSettore.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkCambiaSettore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkCambiaSettore.ForeColor = System.Drawing.Color.White
        Me._chkCambiaSettore.Location = New System.Drawing.Point(6, 442)
        Me._chkCambiaSettore.Name = "_chkCambiaSettore"
        Me._chkCambiaSettore.Size = New System.Drawing.Size(231, 32)
        Me._chkCambiaSettore.TabIndex = 7
        Me._chkCambiaSettore.Text = "Cambia Settore..."
        Me._chkCambiaSettore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkCambiaSettore.UseVisualStyleBackColor = False
        '
        '_lblDenominazioneGruppi
        '
        Me._lblDenominazioneGruppi.Location = New System.Drawing.Point(6, 283)
        Me._lblDenominazioneGruppi.Name = "_lblDenominazioneGruppi"
        Me._lblDenominazioneGruppi.Size = New System.Drawing.Size(100, 23)
        Me._lblDenominazioneGruppi.TabIndex = 2
        Me._lblDenominazioneGruppi.Text = "Denominazione"
        Me._lblDenominazioneGruppi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnAnnullaGruppo
        '
        Me._btnAnnullaGruppo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnnullaGruppo.Enabled = False
        Me._btnAnnullaGruppo.ForeColor = System.Drawing.Color.White
        Me._btnAnnullaGruppo.Location = New System.Drawing.Point(165, 480)
        Me._btnAnnullaGruppo.Name = "_btnAnnullaGruppo"
        Me._btnAnnullaGruppo.Size = New System.Drawing.Size(72, 32)
        Me._btnAnnullaGruppo.TabIndex = 6
        Me._btnAnnullaGruppo.Text = "Annulla"
        Me._btnAnnullaGruppo.UseVisualStyleBackColor = False
        '
        '_btnEliminaGruppo
        '
        Me._btnEliminaGruppo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEliminaGruppo.Enabled = False
        Me._btnEliminaGruppo.ForeColor = System.Drawing.Color.White
        Me._btnEliminaGruppo.Location = New System.Drawing.Point(84, 480)
        Me._btnEliminaGruppo.Name = "_btnEliminaGruppo"
        Me._btnEliminaGruppo.Size = New System.Drawing.Size(72, 32)
        Me._btnEliminaGruppo.TabIndex = 5
        Me._btnEliminaGruppo.Text = "Elimina"
        Me._btnEliminaGruppo.UseVisualStyleBackColor = False
        '
        '_btnInserisciGruppo
        '
        Me._btnInserisciGruppo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInserisciGruppo.ForeColor = System.Drawing.Color.White
        Me._btnInserisciGruppo.Location = New System.Drawing.Point(6, 480)
        Me._btnInserisciGruppo.Name = "_btnInserisciGruppo"
        Me._btnInserisciGruppo.Size = New System.Drawing.Size(72, 32)
        Me._btnInserisciGruppo.TabIndex = 4
        Me._btnInserisciGruppo.Text = "Inserisci"
        Me._btnInserisciGruppo.UseVisualStyleBackColor = False
        '
        '_txtDenominazioneGruppo
        '
        Me._txtDenominazioneGruppo.Location = New System.Drawing.Point(6, 309)
        Me._txtDenominazioneGruppo.Name = "_txtDenominazioneGruppo"
        Me._txtDenominazioneGruppo.Size = New System.Drawing.Size(228, 20)
        Me._txtDenominazioneGruppo.TabIndex = 3
        '
        '_grbCategorie
        '
        Me._grbCategorie.Controls.Add(Me._chkCambiaGruppo)
        Me._grbCategorie.Controls.Add(Me._chkScalaSempre)
        Me._grbCategorie.Controls.Add(Me._lblReparto)
        Me._grbCategorie.Controls.Add(Me._lblAliquota)
        Me._grbCategorie.Controls.Add(Me._lblAgio)
        Me._grbCategorie.Controls.Add(Me._lblDenominazioneCategorie)
        Me._grbCategorie.Controls.Add(Me._lblIdAliquota)
        Me._grbCategorie.Controls.Add(Me._btnAnnullaCategoria)
        Me._grbCategorie.Controls.Add(Me._btnEliminaCategoria)
        Me._grbCategorie.Controls.Add(Me._btnInserisciCategoria)
        Me._grbCategorie.Controls.Add(Me._txtReparto)
        Me._grbCategorie.Controls.Add(Me._txtDenominazioneCategoria)
        Me._grbCategorie.Controls.Add(Me._txtAgio)
        Me._grbCategorie.Controls.Add(Me._cmbAliquota)
        Me._grbCategorie.Controls.Add(Me._lstCategorie)
        Me._grbCategorie.Controls.Add(Me._lblCodiceCategoria)
        Me._grbCategorie.Enabled = False
        Me._grbCategorie.ForeColor = System.Drawing.Color.White
        Me._grbCategorie.Location = New System.Drawing.Point(510, 12)
        Me._grbCategorie.Name = "_grbCategorie"
        Me._grbCategorie.Size = New System.Drawing.Size(243, 518)
        Me._grbCategorie.TabIndex = 2
        Me._grbCategorie.TabStop = False
        Me._grbCategorie.Text = "Categorie"
        '
        '_chkCambiaGruppo
        '
        Me._chkCambiaGruppo.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkCambiaGruppo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkCambiaGruppo.ForeColor = System.Drawing.Color.White
        Me._chkCambiaGruppo.Location = New System.Drawing.Point(6, 442)
        Me._chkCambiaGruppo.Name = "_chkCambiaGruppo"
        Me._chkCambiaGruppo.Size = New System.Drawing.Size(228, 32)
        Me._chkCambiaGruppo.TabIndex = 15
        Me._chkCambiaGruppo.Text = "Cambia Gruppo..."
        Me._chkCambiaGruppo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkCambiaGruppo.UseVisualStyleBackColor = False
        '
        '_chkScalaSempre
        '
        Me._chkScalaSempre.AutoSize = True
        Me._chkScalaSempre.Location = New System.Drawing.Point(130, 409)
        Me._chkScalaSempre.Name = "_chkScalaSempre"
        Me._chkScalaSempre.Size = New System.Drawing.Size(90, 17)
        Me._chkScalaSempre.TabIndex = 14
        Me._chkScalaSempre.Text = "Scala sempre"
        Me._chkScalaSempre.UseVisualStyleBackColor = True
        '
        '_lblReparto
        '
        Me._lblReparto.Location = New System.Drawing.Point(6, 381)
        Me._lblReparto.Name = "_lblReparto"
        Me._lblReparto.Size = New System.Drawing.Size(100, 23)
        Me._lblReparto.TabIndex = 8
        Me._lblReparto.Text = "Reparto"
        Me._lblReparto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblAliquota
        '
        Me._lblAliquota.Location = New System.Drawing.Point(112, 332)
        Me._lblAliquota.Name = "_lblAliquota"
        Me._lblAliquota.Size = New System.Drawing.Size(100, 23)
        Me._lblAliquota.TabIndex = 5
        Me._lblAliquota.Text = "Aliquota IVA"
        Me._lblAliquota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblAgio
        '
        Me._lblAgio.Location = New System.Drawing.Point(6, 332)
        Me._lblAgio.Name = "_lblAgio"
        Me._lblAgio.Size = New System.Drawing.Size(100, 23)
        Me._lblAgio.TabIndex = 4
        Me._lblAgio.Text = "Agio"
        Me._lblAgio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDenominazioneCategorie
        '
        Me._lblDenominazioneCategorie.Location = New System.Drawing.Point(6, 283)
        Me._lblDenominazioneCategorie.Name = "_lblDenominazioneCategorie"
        Me._lblDenominazioneCategorie.Size = New System.Drawing.Size(100, 23)
        Me._lblDenominazioneCategorie.TabIndex = 2
        Me._lblDenominazioneCategorie.Text = "Denominazione"
        Me._lblDenominazioneCategorie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblIdAliquota
        '
        Me._lblIdAliquota.BackColor = System.Drawing.Color.Red
        Me._lblIdAliquota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblIdAliquota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIdAliquota.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblIdAliquota.Location = New System.Drawing.Point(112, 381)
        Me._lblIdAliquota.Name = "_lblIdAliquota"
        Me._lblIdAliquota.Size = New System.Drawing.Size(122, 20)
        Me._lblIdAliquota.TabIndex = 10
        Me._lblIdAliquota.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblIdAliquota.Visible = False
        '
        '_btnAnnullaCategoria
        '
        Me._btnAnnullaCategoria.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnnullaCategoria.Enabled = False
        Me._btnAnnullaCategoria.ForeColor = System.Drawing.Color.White
        Me._btnAnnullaCategoria.Location = New System.Drawing.Point(162, 480)
        Me._btnAnnullaCategoria.Name = "_btnAnnullaCategoria"
        Me._btnAnnullaCategoria.Size = New System.Drawing.Size(72, 32)
        Me._btnAnnullaCategoria.TabIndex = 13
        Me._btnAnnullaCategoria.Text = "Annulla"
        Me._btnAnnullaCategoria.UseVisualStyleBackColor = False
        '
        '_btnEliminaCategoria
        '
        Me._btnEliminaCategoria.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEliminaCategoria.Enabled = False
        Me._btnEliminaCategoria.ForeColor = System.Drawing.Color.White
        Me._btnEliminaCategoria.Location = New System.Drawing.Point(84, 480)
        Me._btnEliminaCategoria.Name = "_btnEliminaCategoria"
        Me._btnEliminaCategoria.Size = New System.Drawing.Size(72, 32)
        Me._btnEliminaCategoria.TabIndex = 12
        Me._btnEliminaCategoria.Text = "Elimina"
        Me._btnEliminaCategoria.UseVisualStyleBackColor = False
        '
        '_btnInserisciCategoria
        '
        Me._btnInserisciCategoria.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInserisciCategoria.ForeColor = System.Drawing.Color.White
        Me._btnInserisciCategoria.Location = New System.Drawing.Point(6, 480)
        Me._btnInserisciCategoria.Name = "_btnInserisciCategoria"
        Me._btnInserisciCategoria.Size = New System.Drawing.Size(72, 32)
        Me._btnInserisciCategoria.TabIndex = 11
        Me._btnInserisciCategoria.Text = "Inserisci"
        Me._btnInserisciCategoria.UseVisualStyleBackColor = False
        '
        '_txtReparto
        '
        Me._txtReparto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtReparto.Location = New System.Drawing.Point(6, 407)
        Me._txtReparto.Name = "_txtReparto"
        Me._txtReparto.Size = New System.Drawing.Size(100, 20)
        Me._txtReparto.TabIndex = 9
        Me._txtReparto.Text = "1"
        '
        '_txtDenominazioneCategoria
        '
        Me._txtDenominazioneCategoria.Location = New System.Drawing.Point(6, 309)
        Me._txtDenominazioneCategoria.Name = "_txtDenominazioneCategoria"
        Me._txtDenominazioneCategoria.Size = New System.Drawing.Size(228, 20)
        Me._txtDenominazioneCategoria.TabIndex = 3
        '
        '_txtAgio
        '
        Me._txtAgio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAgio.Location = New System.Drawing.Point(6, 358)
        Me._txtAgio.Name = "_txtAgio"
        Me._txtAgio.Size = New System.Drawing.Size(100, 20)
        Me._txtAgio.TabIndex = 6
        Me._txtAgio.Text = "0"
        '
        '_cmbAliquota
        '
        Me._cmbAliquota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAliquota.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbAliquota.Location = New System.Drawing.Point(112, 357)
        Me._cmbAliquota.MaxLength = 32767
        Me._cmbAliquota.Name = "_cmbAliquota"
        Me._cmbAliquota.Size = New System.Drawing.Size(122, 21)
        Me._cmbAliquota.TabIndex = 7
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(681, 536)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 3
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        'A021_SettoriGruppiCategorie
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(766, 580)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._grbCategorie)
        Me.Controls.Add(Me._grbGruppi)
        Me.Controls.Add(Me._grbSettori)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A021_SettoriGruppiCategorie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbSettori.ResumeLayout(False)
        Me._grbSettori.PerformLayout()
        Me._grbGruppi.ResumeLayout(False)
        Me._grbGruppi.PerformLayout()
        Me._grbCategorie.ResumeLayout(False)
        Me._grbCategorie.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lstSettori As System.Windows.Forms.ListBox
    Friend WithEvents _lstGruppi As System.Windows.Forms.ListBox
    Friend WithEvents _lstCategorie As System.Windows.Forms.ListBox
    Friend WithEvents _lblCodiceSettore As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceGruppo As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceCategoria As System.Windows.Forms.Label
    Friend WithEvents _grbSettori As System.Windows.Forms.GroupBox
    Friend WithEvents _grbGruppi As System.Windows.Forms.GroupBox
    Friend WithEvents _txtDenominazioneSettore As System.Windows.Forms.TextBox
    Friend WithEvents _txtDenominazioneGruppo As System.Windows.Forms.TextBox
    Friend WithEvents _grbCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents _txtDenominazioneCategoria As System.Windows.Forms.TextBox
    Friend WithEvents _txtReparto As System.Windows.Forms.TextBox
    Friend WithEvents _txtAgio As System.Windows.Forms.TextBox
    Friend WithEvents _cmbAliquota As System.Windows.Forms.ComboBox
    Friend WithEvents _btnEliminaSettore As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciSettore As System.Windows.Forms.Button
    Friend WithEvents _btnEliminaGruppo As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciGruppo As System.Windows.Forms.Button
    Friend WithEvents _btnEliminaCategoria As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciCategoria As System.Windows.Forms.Button
    Friend WithEvents _btnAnnullaSettore As System.Windows.Forms.Button
    Friend WithEvents _btnAnnullaGruppo As System.Windows.Forms.Button
    Friend WithEvents _btnAnnullaCategoria As System.Windows.Forms.Button
    Friend WithEvents _lblIdAliquota As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazioneSettore As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazioneGruppi As System.Windows.Forms.Label
    Friend WithEvents _lblReparto As System.Windows.Forms.Label
    Friend WithEvents _lblAliquota As System.Windows.Forms.Label
    Friend WithEvents _lblAgio As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazioneCategorie As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _chkScalaSempre As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCambiaSettore As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCambiaGruppo As System.Windows.Forms.CheckBox

End Class
