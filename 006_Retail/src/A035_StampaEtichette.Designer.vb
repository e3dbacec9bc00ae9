<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A035_StampaEtichette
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
    'Può essere modificata in Progettazione Windows Form  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._documentoDaStampare = New System.Drawing.Printing.PrintDocument()
        Me._lstBarcodes = New System.Windows.Forms.ListBox()
        Me._bnPiu = New System.Windows.Forms.Button()
        Me._bnMeno = New System.Windows.Forms.Button()
        Me._txtNumEtichette = New System.Windows.Forms.TextBox()
        Me._cmbTipo = New System.Windows.Forms.ComboBox()
        Me._txtDescrizione = New System.Windows.Forms.TextBox()
        Me._txtBarcode = New System.Windows.Forms.TextBox()
        Me._lblBarcodesDisponibili = New System.Windows.Forms.Label()
        Me._lblBarcode = New System.Windows.Forms.Label()
        Me._lblDescrizione = New System.Windows.Forms.Label()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._lblNumEtichette = New System.Windows.Forms.Label()
        Me._bnStampa = New System.Windows.Forms.Button()
        Me._pictPreview = New System.Windows.Forms.PictureBox()
        Me._lblTipoEtichetta = New System.Windows.Forms.Label()
        Me._nupX1 = New System.Windows.Forms.NumericUpDown()
        Me._nupY1 = New System.Windows.Forms.NumericUpDown()
        Me._nupX2 = New System.Windows.Forms.NumericUpDown()
        Me._nupY2 = New System.Windows.Forms.NumericUpDown()
        Me._chbLS = New System.Windows.Forms.CheckBox()
        Me._rdbNessunaCodifica = New System.Windows.Forms.RadioButton()
        Me._rdbEAN8 = New System.Windows.Forms.RadioButton()
        Me._rdbEAN13 = New System.Windows.Forms.RadioButton()
        CType(Me._pictPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupY2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lstBarcodes
        '
        Me._lstBarcodes.FormattingEnabled = True
        Me._lstBarcodes.Location = New System.Drawing.Point(342, 30)
        Me._lstBarcodes.Name = "_lstBarcodes"
        Me._lstBarcodes.Size = New System.Drawing.Size(157, 56)
        Me._lstBarcodes.TabIndex = 7
        '
        '_bnPiu
        '
        Me._bnPiu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiu.ForeColor = System.Drawing.Color.White
        Me._bnPiu.Location = New System.Drawing.Point(463, 107)
        Me._bnPiu.Name = "_bnPiu"
        Me._bnPiu.Size = New System.Drawing.Size(37, 26)
        Me._bnPiu.TabIndex = 12
        Me._bnPiu.Text = "+"
        Me._bnPiu.UseVisualStyleBackColor = False
        '
        '_bnMeno
        '
        Me._bnMeno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMeno.ForeColor = System.Drawing.Color.White
        Me._bnMeno.Location = New System.Drawing.Point(340, 107)
        Me._bnMeno.Name = "_bnMeno"
        Me._bnMeno.Size = New System.Drawing.Size(37, 26)
        Me._bnMeno.TabIndex = 9
        Me._bnMeno.Text = "-"
        Me._bnMeno.UseVisualStyleBackColor = False
        '
        '_txtNumEtichette
        '
        Me._txtNumEtichette.Location = New System.Drawing.Point(382, 109)
        Me._txtNumEtichette.Name = "_txtNumEtichette"
        Me._txtNumEtichette.Size = New System.Drawing.Size(77, 20)
        Me._txtNumEtichette.TabIndex = 11
        Me._txtNumEtichette.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_cmbTipo
        '
        Me._cmbTipo.FormattingEnabled = True
        Me._cmbTipo.Location = New System.Drawing.Point(12, 109)
        Me._cmbTipo.Name = "_cmbTipo"
        Me._cmbTipo.Size = New System.Drawing.Size(299, 21)
        Me._cmbTipo.TabIndex = 5
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(12, 70)
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(299, 20)
        Me._txtDescrizione.TabIndex = 2
        '
        '_txtBarcode
        '
        Me._txtBarcode.Location = New System.Drawing.Point(12, 30)
        Me._txtBarcode.Name = "_txtBarcode"
        Me._txtBarcode.Size = New System.Drawing.Size(299, 20)
        Me._txtBarcode.TabIndex = 0
        '
        '_lblBarcodesDisponibili
        '
        Me._lblBarcodesDisponibili.AutoSize = True
        Me._lblBarcodesDisponibili.ForeColor = System.Drawing.Color.White
        Me._lblBarcodesDisponibili.Location = New System.Drawing.Point(339, 14)
        Me._lblBarcodesDisponibili.Name = "_lblBarcodesDisponibili"
        Me._lblBarcodesDisponibili.Size = New System.Drawing.Size(100, 13)
        Me._lblBarcodesDisponibili.TabIndex = 8
        Me._lblBarcodesDisponibili.Text = "Barcodes disponibili"
        '
        '_lblBarcode
        '
        Me._lblBarcode.AutoSize = True
        Me._lblBarcode.ForeColor = System.Drawing.Color.White
        Me._lblBarcode.Location = New System.Drawing.Point(12, 14)
        Me._lblBarcode.Name = "_lblBarcode"
        Me._lblBarcode.Size = New System.Drawing.Size(47, 13)
        Me._lblBarcode.TabIndex = 1
        Me._lblBarcode.Text = "Barcode"
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.AutoSize = True
        Me._lblDescrizione.ForeColor = System.Drawing.Color.White
        Me._lblDescrizione.Location = New System.Drawing.Point(12, 54)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(121, 13)
        Me._lblDescrizione.TabIndex = 3
        Me._lblDescrizione.Text = "Descrizione del prodotto"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(427, 432)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 0
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblNumEtichette
        '
        Me._lblNumEtichette.AutoSize = True
        Me._lblNumEtichette.ForeColor = System.Drawing.Color.White
        Me._lblNumEtichette.Location = New System.Drawing.Point(339, 93)
        Me._lblNumEtichette.Name = "_lblNumEtichette"
        Me._lblNumEtichette.Size = New System.Drawing.Size(160, 13)
        Me._lblNumEtichette.TabIndex = 10
        Me._lblNumEtichette.Text = "Numero di etichette da stampare"
        '
        '_bnStampa
        '
        Me._bnStampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampa.ForeColor = System.Drawing.Color.White
        Me._bnStampa.Location = New System.Drawing.Point(12, 432)
        Me._bnStampa.Name = "_bnStampa"
        Me._bnStampa.Size = New System.Drawing.Size(72, 32)
        Me._bnStampa.TabIndex = 13
        Me._bnStampa.Text = "Stampa"
        Me._bnStampa.UseVisualStyleBackColor = False
        '
        '_pictPreview
        '
        Me._pictPreview.BackColor = System.Drawing.Color.White
        Me._pictPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pictPreview.Location = New System.Drawing.Point(12, 150)
        Me._pictPreview.Name = "_pictPreview"
        Me._pictPreview.Size = New System.Drawing.Size(487, 235)
        Me._pictPreview.TabIndex = 45
        Me._pictPreview.TabStop = False
        '
        '_lblTipoEtichetta
        '
        Me._lblTipoEtichetta.AutoSize = True
        Me._lblTipoEtichetta.ForeColor = System.Drawing.Color.White
        Me._lblTipoEtichetta.Location = New System.Drawing.Point(12, 93)
        Me._lblTipoEtichetta.Name = "_lblTipoEtichetta"
        Me._lblTipoEtichetta.Size = New System.Drawing.Size(126, 13)
        Me._lblTipoEtichetta.TabIndex = 6
        Me._lblTipoEtichetta.Text = "Tipo di etichetta utilizzata"
        '
        '_nupX1
        '
        Me._nupX1.Location = New System.Drawing.Point(141, 439)
        Me._nupX1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._nupX1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me._nupX1.Name = "_nupX1"
        Me._nupX1.Size = New System.Drawing.Size(48, 20)
        Me._nupX1.TabIndex = 15
        Me._nupX1.Visible = False
        '
        '_nupY1
        '
        Me._nupY1.Location = New System.Drawing.Point(195, 439)
        Me._nupY1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._nupY1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me._nupY1.Name = "_nupY1"
        Me._nupY1.Size = New System.Drawing.Size(48, 20)
        Me._nupY1.TabIndex = 16
        Me._nupY1.Visible = False
        '
        '_nupX2
        '
        Me._nupX2.Location = New System.Drawing.Point(268, 439)
        Me._nupX2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._nupX2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me._nupX2.Name = "_nupX2"
        Me._nupX2.Size = New System.Drawing.Size(48, 20)
        Me._nupX2.TabIndex = 17
        Me._nupX2.Visible = False
        '
        '_nupY2
        '
        Me._nupY2.Location = New System.Drawing.Point(322, 439)
        Me._nupY2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me._nupY2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me._nupY2.Name = "_nupY2"
        Me._nupY2.Size = New System.Drawing.Size(48, 20)
        Me._nupY2.TabIndex = 18
        Me._nupY2.Visible = False
        '
        '_chbLS
        '
        Me._chbLS.AutoSize = True
        Me._chbLS.Location = New System.Drawing.Point(99, 440)
        Me._chbLS.Name = "_chbLS"
        Me._chbLS.Size = New System.Drawing.Size(39, 17)
        Me._chbLS.TabIndex = 14
        Me._chbLS.Text = "LS"
        Me._chbLS.UseVisualStyleBackColor = True
        Me._chbLS.Visible = False
        '
        '_rdbNessunaCodifica
        '
        Me._rdbNessunaCodifica.AutoSize = True
        Me._rdbNessunaCodifica.Checked = True
        Me._rdbNessunaCodifica.Location = New System.Drawing.Point(208, 398)
        Me._rdbNessunaCodifica.Name = "_rdbNessunaCodifica"
        Me._rdbNessunaCodifica.Size = New System.Drawing.Size(108, 17)
        Me._rdbNessunaCodifica.TabIndex = 46
        Me._rdbNessunaCodifica.TabStop = True
        Me._rdbNessunaCodifica.Text = "Nessuna Codifica"
        Me._rdbNessunaCodifica.UseVisualStyleBackColor = True
        '
        '_rdbEAN8
        '
        Me._rdbEAN8.AutoSize = True
        Me._rdbEAN8.Location = New System.Drawing.Point(334, 398)
        Me._rdbEAN8.Name = "_rdbEAN8"
        Me._rdbEAN8.Size = New System.Drawing.Size(56, 17)
        Me._rdbEAN8.TabIndex = 47
        Me._rdbEAN8.Text = "EAN 8"
        Me._rdbEAN8.UseVisualStyleBackColor = True
        '
        '_rdbEAN13
        '
        Me._rdbEAN13.AutoSize = True
        Me._rdbEAN13.Location = New System.Drawing.Point(419, 398)
        Me._rdbEAN13.Name = "_rdbEAN13"
        Me._rdbEAN13.Size = New System.Drawing.Size(62, 17)
        Me._rdbEAN13.TabIndex = 48
        Me._rdbEAN13.Text = "EAN 13"
        Me._rdbEAN13.UseVisualStyleBackColor = True
        '
        'A035_StampaEtichette
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(512, 471)
        Me.Controls.Add(Me._rdbEAN13)
        Me.Controls.Add(Me._rdbEAN8)
        Me.Controls.Add(Me._rdbNessunaCodifica)
        Me.Controls.Add(Me._chbLS)
        Me.Controls.Add(Me._nupY2)
        Me.Controls.Add(Me._nupX2)
        Me.Controls.Add(Me._nupY1)
        Me.Controls.Add(Me._nupX1)
        Me.Controls.Add(Me._lstBarcodes)
        Me.Controls.Add(Me._bnPiu)
        Me.Controls.Add(Me._bnMeno)
        Me.Controls.Add(Me._txtNumEtichette)
        Me.Controls.Add(Me._cmbTipo)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._txtBarcode)
        Me.Controls.Add(Me._lblBarcodesDisponibili)
        Me.Controls.Add(Me._lblBarcode)
        Me.Controls.Add(Me._lblDescrizione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._lblNumEtichette)
        Me.Controls.Add(Me._bnStampa)
        Me.Controls.Add(Me._pictPreview)
        Me.Controls.Add(Me._lblTipoEtichetta)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A035_StampaEtichette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pictPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupY2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _documentoDaStampare As System.Drawing.Printing.PrintDocument
    Friend WithEvents _lstBarcodes As System.Windows.Forms.ListBox
    Friend WithEvents _bnPiu As System.Windows.Forms.Button
    Friend WithEvents _bnMeno As System.Windows.Forms.Button
    Friend WithEvents _txtNumEtichette As System.Windows.Forms.TextBox
    Friend WithEvents _cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents _lblBarcodesDisponibili As System.Windows.Forms.Label
    Friend WithEvents _lblBarcode As System.Windows.Forms.Label
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblNumEtichette As System.Windows.Forms.Label
    Friend WithEvents _bnStampa As System.Windows.Forms.Button
    Friend WithEvents _pictPreview As System.Windows.Forms.PictureBox
    Friend WithEvents _lblTipoEtichetta As System.Windows.Forms.Label
    Friend WithEvents _nupX1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupY1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupX2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupY2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _chbLS As System.Windows.Forms.CheckBox
    Friend WithEvents _rdbNessunaCodifica As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbEAN8 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbEAN13 As System.Windows.Forms.RadioButton
End Class
