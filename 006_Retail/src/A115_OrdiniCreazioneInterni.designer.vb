<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A115_OrdiniCreazioneInterni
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
        Me._bnGenera = New System.Windows.Forms.Button
        Me._lstDenominazioneArticolo = New System.Windows.Forms.ListBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRegistra = New System.Windows.Forms.Button
        Me._lstCodArtFornitore = New System.Windows.Forms.ListBox
        Me._gbRicerca = New System.Windows.Forms.GroupBox
        Me._bnTastiera = New System.Windows.Forms.Button
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox
        Me._txtCodArtFornitore = New System.Windows.Forms.TextBox
        Me._lblCodiceABarre = New System.Windows.Forms.Label
        Me._lblCodArtFornitore = New System.Windows.Forms.Label
        Me._txtDenominazioneArticolo = New System.Windows.Forms.TextBox
        Me._lblDenominazioneArticolo = New System.Windows.Forms.Label
        Me._gridArticoli = New System.Windows.Forms.DataGrid
        Me._gbInfo = New System.Windows.Forms.GroupBox
        Me._cmbDeposito = New System.Windows.Forms.ComboBox
        Me._lblDeposito = New System.Windows.Forms.Label
        Me._cmbAzienda = New System.Windows.Forms.ComboBox
        Me._lblAzienda = New System.Windows.Forms.Label
        Me._gbRicerca.SuspendLayout()
        CType(Me._gridArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnGenera
        '
        Me._bnGenera.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGenera.ForeColor = System.Drawing.Color.White
        Me._bnGenera.Location = New System.Drawing.Point(88, 583)
        Me._bnGenera.Name = "_bnGenera"
        Me._bnGenera.Size = New System.Drawing.Size(72, 32)
        Me._bnGenera.TabIndex = 26
        Me._bnGenera.Text = "Genera"
        Me._bnGenera.UseVisualStyleBackColor = False
        '
        '_lstDenominazioneArticolo
        '
        Me._lstDenominazioneArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstDenominazioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstDenominazioneArticolo.FormattingEnabled = True
        Me._lstDenominazioneArticolo.Location = New System.Drawing.Point(276, 139)
        Me._lstDenominazioneArticolo.Name = "_lstDenominazioneArticolo"
        Me._lstDenominazioneArticolo.Size = New System.Drawing.Size(244, 54)
        Me._lstDenominazioneArticolo.TabIndex = 23
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(710, 583)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 22
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(10, 583)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(72, 32)
        Me._bnRegistra.TabIndex = 21
        Me._bnRegistra.Text = "Registra"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        '_lstCodArtFornitore
        '
        Me._lstCodArtFornitore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstCodArtFornitore.FormattingEnabled = True
        Me._lstCodArtFornitore.Location = New System.Drawing.Point(529, 139)
        Me._lstCodArtFornitore.Name = "_lstCodArtFornitore"
        Me._lstCodArtFornitore.Size = New System.Drawing.Size(142, 54)
        Me._lstCodArtFornitore.TabIndex = 24
        '
        '_gbRicerca
        '
        Me._gbRicerca.Controls.Add(Me._bnTastiera)
        Me._gbRicerca.Controls.Add(Me._txtCodiceABarre)
        Me._gbRicerca.Controls.Add(Me._txtCodArtFornitore)
        Me._gbRicerca.Controls.Add(Me._lblCodiceABarre)
        Me._gbRicerca.Controls.Add(Me._lblCodArtFornitore)
        Me._gbRicerca.Controls.Add(Me._txtDenominazioneArticolo)
        Me._gbRicerca.Controls.Add(Me._lblDenominazioneArticolo)
        Me._gbRicerca.ForeColor = System.Drawing.Color.White
        Me._gbRicerca.Location = New System.Drawing.Point(10, 86)
        Me._gbRicerca.Name = "_gbRicerca"
        Me._gbRicerca.Size = New System.Drawing.Size(772, 67)
        Me._gbRicerca.TabIndex = 20
        Me._gbRicerca.TabStop = False
        Me._gbRicerca.Text = "Ricerca"
        '
        '_bnTastiera
        '
        Me._bnTastiera.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnTastiera.ForeColor = System.Drawing.Color.White
        Me._bnTastiera.Location = New System.Drawing.Point(680, 27)
        Me._bnTastiera.Name = "_bnTastiera"
        Me._bnTastiera.Size = New System.Drawing.Size(72, 32)
        Me._bnTastiera.TabIndex = 12
        Me._bnTastiera.Text = "Tastiera"
        Me._bnTastiera.UseVisualStyleBackColor = False
        '
        '_txtCodiceABarre
        '
        Me._txtCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(12, 34)
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(245, 20)
        Me._txtCodiceABarre.TabIndex = 7
        '
        '_txtCodArtFornitore
        '
        Me._txtCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArtFornitore.Location = New System.Drawing.Point(518, 34)
        Me._txtCodArtFornitore.Name = "_txtCodArtFornitore"
        Me._txtCodArtFornitore.Size = New System.Drawing.Size(143, 20)
        Me._txtCodArtFornitore.TabIndex = 11
        '
        '_lblCodiceABarre
        '
        Me._lblCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceABarre.ForeColor = System.Drawing.Color.White
        Me._lblCodiceABarre.Location = New System.Drawing.Point(10, 17)
        Me._lblCodiceABarre.Name = "_lblCodiceABarre"
        Me._lblCodiceABarre.Size = New System.Drawing.Size(100, 20)
        Me._lblCodiceABarre.TabIndex = 6
        Me._lblCodiceABarre.Text = "Codice A Barre"
        '
        '_lblCodArtFornitore
        '
        Me._lblCodArtFornitore.AutoSize = True
        Me._lblCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodArtFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodArtFornitore.Location = New System.Drawing.Point(516, 17)
        Me._lblCodArtFornitore.Name = "_lblCodArtFornitore"
        Me._lblCodArtFornitore.Size = New System.Drawing.Size(103, 13)
        Me._lblCodArtFornitore.TabIndex = 10
        Me._lblCodArtFornitore.Text = "Codice Art. Fornitore"
        '
        '_txtDenominazioneArticolo
        '
        Me._txtDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazioneArticolo.Location = New System.Drawing.Point(265, 34)
        Me._txtDenominazioneArticolo.Name = "_txtDenominazioneArticolo"
        Me._txtDenominazioneArticolo.Size = New System.Drawing.Size(245, 20)
        Me._txtDenominazioneArticolo.TabIndex = 9
        '
        '_lblDenominazioneArticolo
        '
        Me._lblDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazioneArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDenominazioneArticolo.Location = New System.Drawing.Point(263, 17)
        Me._lblDenominazioneArticolo.Name = "_lblDenominazioneArticolo"
        Me._lblDenominazioneArticolo.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazioneArticolo.TabIndex = 8
        Me._lblDenominazioneArticolo.Text = "Denominazione"
        '
        '_gridArticoli
        '
        Me._gridArticoli.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridArticoli.CaptionVisible = False
        Me._gridArticoli.DataMember = ""
        Me._gridArticoli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridArticoli.ForeColor = System.Drawing.SystemColors.ControlText
        Me._gridArticoli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridArticoli.Location = New System.Drawing.Point(10, 168)
        Me._gridArticoli.Name = "_gridArticoli"
        Me._gridArticoli.ParentRowsForeColor = System.Drawing.SystemColors.ControlText
        Me._gridArticoli.ReadOnly = True
        Me._gridArticoli.Size = New System.Drawing.Size(772, 401)
        Me._gridArticoli.TabIndex = 25
        '
        '_gbInfo
        '
        Me._gbInfo.Controls.Add(Me._cmbDeposito)
        Me._gbInfo.Controls.Add(Me._lblDeposito)
        Me._gbInfo.Controls.Add(Me._cmbAzienda)
        Me._gbInfo.Controls.Add(Me._lblAzienda)
        Me._gbInfo.ForeColor = System.Drawing.Color.White
        Me._gbInfo.Location = New System.Drawing.Point(10, 12)
        Me._gbInfo.Name = "_gbInfo"
        Me._gbInfo.Size = New System.Drawing.Size(772, 68)
        Me._gbInfo.TabIndex = 19
        Me._gbInfo.TabStop = False
        Me._gbInfo.Text = "Info per ordine"
        '
        '_cmbDeposito
        '
        Me._cmbDeposito.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDeposito.FormattingEnabled = True
        Me._cmbDeposito.Location = New System.Drawing.Point(265, 34)
        Me._cmbDeposito.Name = "_cmbDeposito"
        Me._cmbDeposito.Size = New System.Drawing.Size(247, 21)
        Me._cmbDeposito.TabIndex = 4
        '
        '_lblDeposito
        '
        Me._lblDeposito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDeposito.ForeColor = System.Drawing.Color.White
        Me._lblDeposito.Location = New System.Drawing.Point(263, 17)
        Me._lblDeposito.Name = "_lblDeposito"
        Me._lblDeposito.Size = New System.Drawing.Size(100, 20)
        Me._lblDeposito.TabIndex = 3
        Me._lblDeposito.Text = "Deposito"
        '
        '_cmbAzienda
        '
        Me._cmbAzienda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAzienda.FormattingEnabled = True
        Me._cmbAzienda.Location = New System.Drawing.Point(12, 34)
        Me._cmbAzienda.Name = "_cmbAzienda"
        Me._cmbAzienda.Size = New System.Drawing.Size(247, 21)
        Me._cmbAzienda.TabIndex = 2
        '
        '_lblAzienda
        '
        Me._lblAzienda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzienda.ForeColor = System.Drawing.Color.White
        Me._lblAzienda.Location = New System.Drawing.Point(10, 17)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(100, 20)
        Me._lblAzienda.TabIndex = 1
        Me._lblAzienda.Text = "Azienda"
        '
        'A115_OrdiniCreazioneInterni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(794, 626)
        Me.Controls.Add(Me._bnGenera)
        Me.Controls.Add(Me._lstDenominazioneArticolo)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRegistra)
        Me.Controls.Add(Me._lstCodArtFornitore)
        Me.Controls.Add(Me._gbRicerca)
        Me.Controls.Add(Me._gridArticoli)
        Me.Controls.Add(Me._gbInfo)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A115_OrdiniCreazioneInterni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbRicerca.ResumeLayout(False)
        Me._gbRicerca.PerformLayout()
        CType(Me._gridArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnGenera As System.Windows.Forms.Button
    Friend WithEvents _lstDenominazioneArticolo As System.Windows.Forms.ListBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    Friend WithEvents _lstCodArtFornitore As System.Windows.Forms.ListBox
    Friend WithEvents _gbRicerca As System.Windows.Forms.GroupBox
    Friend WithEvents _bnTastiera As System.Windows.Forms.Button
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodArtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodiceABarre As System.Windows.Forms.Label
    Friend WithEvents _lblCodArtFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneArticolo As System.Windows.Forms.Label
    Friend WithEvents _gridArticoli As System.Windows.Forms.DataGrid
    Friend WithEvents _gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbDeposito As System.Windows.Forms.ComboBox
    Friend WithEvents _lblDeposito As System.Windows.Forms.Label
    Friend WithEvents _cmbAzienda As System.Windows.Forms.ComboBox
    Friend WithEvents _lblAzienda As System.Windows.Forms.Label
End Class
