<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A122_OrdiniControlloSemplificato
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._txtCodOrdine = New System.Windows.Forms.TextBox()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._lbl_barcode = New System.Windows.Forms.Label()
        Me._cmbClienti = New System.Windows.Forms.ComboBox()
        Me._lblCliente = New System.Windows.Forms.Label()
        Me._bn_esci = New System.Windows.Forms.Button()
        Me._txt_Nordine = New System.Windows.Forms.TextBox()
        Me._lbl_Nordine = New System.Windows.Forms.Label()
        Me._txt_fornitore = New System.Windows.Forms.TextBox()
        Me._lbl_fornitore = New System.Windows.Forms.Label()
        Me._dgv_lista = New System.Windows.Forms.DataGridView()
        Me._bn_stampa = New System.Windows.Forms.Button()
        Me._chk_sommaQta = New System.Windows.Forms.CheckBox()
        Me._rb_singolo = New System.Windows.Forms.RadioButton()
        Me._rb_totale = New System.Windows.Forms.RadioButton()
        Me.bn_annullaUltOperazione = New System.Windows.Forms.Button()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtCodOrdine
        '
        Me._txtCodOrdine.Enabled = False
        Me._txtCodOrdine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodOrdine.Location = New System.Drawing.Point(391, 24)
        Me._txtCodOrdine.Name = "_txtCodOrdine"
        Me._txtCodOrdine.Size = New System.Drawing.Size(14, 20)
        Me._txtCodOrdine.TabIndex = 14
        Me._txtCodOrdine.Visible = False
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(389, 7)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(16, 20)
        Me._lblCodice.TabIndex = 13
        Me._lblCodice.Text = "Codice"
        Me._lblCodice.Visible = False
        '
        '_txt_barcode
        '
        Me._txt_barcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_barcode.Location = New System.Drawing.Point(301, 466)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(164, 20)
        Me._txt_barcode.TabIndex = 162
        '
        '_lbl_barcode
        '
        Me._lbl_barcode.ForeColor = System.Drawing.Color.White
        Me._lbl_barcode.Location = New System.Drawing.Point(349, 449)
        Me._lbl_barcode.Name = "_lbl_barcode"
        Me._lbl_barcode.Size = New System.Drawing.Size(63, 20)
        Me._lbl_barcode.TabIndex = 161
        Me._lbl_barcode.Text = "BARCODE"
        '
        '_cmbClienti
        '
        Me._cmbClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbClienti.FormattingEnabled = True
        Me._cmbClienti.Location = New System.Drawing.Point(507, 24)
        Me._cmbClienti.Name = "_cmbClienti"
        Me._cmbClienti.Size = New System.Drawing.Size(228, 21)
        Me._cmbClienti.TabIndex = 164
        '
        '_lblCliente
        '
        Me._lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente.ForeColor = System.Drawing.Color.White
        Me._lblCliente.Location = New System.Drawing.Point(504, 6)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(178, 20)
        Me._lblCliente.TabIndex = 163
        Me._lblCliente.Text = "Cliente"
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(660, 443)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(75, 50)
        Me._bn_esci.TabIndex = 170
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_txt_Nordine
        '
        Me._txt_Nordine.Enabled = False
        Me._txt_Nordine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_Nordine.Location = New System.Drawing.Point(18, 24)
        Me._txt_Nordine.Name = "_txt_Nordine"
        Me._txt_Nordine.Size = New System.Drawing.Size(54, 20)
        Me._txt_Nordine.TabIndex = 172
        '
        '_lbl_Nordine
        '
        Me._lbl_Nordine.ForeColor = System.Drawing.Color.White
        Me._lbl_Nordine.Location = New System.Drawing.Point(16, 7)
        Me._lbl_Nordine.Name = "_lbl_Nordine"
        Me._lbl_Nordine.Size = New System.Drawing.Size(100, 20)
        Me._lbl_Nordine.TabIndex = 171
        Me._lbl_Nordine.Text = "N° ordine"
        '
        '_txt_fornitore
        '
        Me._txt_fornitore.Enabled = False
        Me._txt_fornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_fornitore.Location = New System.Drawing.Point(78, 23)
        Me._txt_fornitore.Name = "_txt_fornitore"
        Me._txt_fornitore.Size = New System.Drawing.Size(203, 20)
        Me._txt_fornitore.TabIndex = 174
        '
        '_lbl_fornitore
        '
        Me._lbl_fornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_fornitore.Location = New System.Drawing.Point(75, 6)
        Me._lbl_fornitore.Name = "_lbl_fornitore"
        Me._lbl_fornitore.Size = New System.Drawing.Size(100, 20)
        Me._lbl_fornitore.TabIndex = 173
        Me._lbl_fornitore.Text = "Fornitore"
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_lista.Location = New System.Drawing.Point(18, 63)
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_lista.Size = New System.Drawing.Size(717, 362)
        Me._dgv_lista.TabIndex = 175
        '
        '_bn_stampa
        '
        Me._bn_stampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa.ForeColor = System.Drawing.Color.White
        Me._bn_stampa.Location = New System.Drawing.Point(483, 443)
        Me._bn_stampa.Name = "_bn_stampa"
        Me._bn_stampa.Size = New System.Drawing.Size(75, 50)
        Me._bn_stampa.TabIndex = 178
        Me._bn_stampa.Text = "STAMPA MODIFICHE"
        Me._bn_stampa.UseVisualStyleBackColor = False
        '
        '_chk_sommaQta
        '
        Me._chk_sommaQta.AutoSize = True
        Me._chk_sommaQta.ForeColor = System.Drawing.Color.White
        Me._chk_sommaQta.Location = New System.Drawing.Point(18, 468)
        Me._chk_sommaQta.Name = "_chk_sommaQta"
        Me._chk_sommaQta.Size = New System.Drawing.Size(133, 17)
        Me._chk_sommaQta.TabIndex = 179
        Me._chk_sommaQta.Text = "Somma a qta esistente"
        Me._chk_sommaQta.UseVisualStyleBackColor = True
        '
        '_rb_singolo
        '
        Me._rb_singolo.AutoSize = True
        Me._rb_singolo.ForeColor = System.Drawing.Color.White
        Me._rb_singolo.Location = New System.Drawing.Point(19, 433)
        Me._rb_singolo.Name = "_rb_singolo"
        Me._rb_singolo.Size = New System.Drawing.Size(184, 17)
        Me._rb_singolo.TabIndex = 180
        Me._rb_singolo.TabStop = True
        Me._rb_singolo.Text = "Usa Barcode per Aumentare QTA"
        Me._rb_singolo.UseVisualStyleBackColor = True
        '
        '_rb_totale
        '
        Me._rb_totale.AutoSize = True
        Me._rb_totale.Checked = True
        Me._rb_totale.ForeColor = System.Drawing.Color.White
        Me._rb_totale.Location = New System.Drawing.Point(18, 451)
        Me._rb_totale.Name = "_rb_totale"
        Me._rb_totale.Size = New System.Drawing.Size(188, 17)
        Me._rb_totale.TabIndex = 181
        Me._rb_totale.TabStop = True
        Me._rb_totale.Text = "Usa Barcode per Selezionare QTA"
        Me._rb_totale.UseVisualStyleBackColor = True
        '
        'bn_annullaUltOperazione
        '
        Me.bn_annullaUltOperazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.bn_annullaUltOperazione.ForeColor = System.Drawing.Color.White
        Me.bn_annullaUltOperazione.Location = New System.Drawing.Point(562, 443)
        Me.bn_annullaUltOperazione.Name = "bn_annullaUltOperazione"
        Me.bn_annullaUltOperazione.Size = New System.Drawing.Size(93, 50)
        Me.bn_annullaUltOperazione.TabIndex = 182
        Me.bn_annullaUltOperazione.Text = "ANNULLA ULTIMA OPERAZIONE"
        Me.bn_annullaUltOperazione.UseVisualStyleBackColor = False
        '
        'A122_OrdiniControlloSemplificato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(747, 505)
        Me.Controls.Add(Me.bn_annullaUltOperazione)
        Me.Controls.Add(Me._rb_totale)
        Me.Controls.Add(Me._rb_singolo)
        Me.Controls.Add(Me._chk_sommaQta)
        Me.Controls.Add(Me._bn_stampa)
        Me.Controls.Add(Me._dgv_lista)
        Me.Controls.Add(Me._txt_barcode)
        Me.Controls.Add(Me._txt_fornitore)
        Me.Controls.Add(Me._lbl_fornitore)
        Me.Controls.Add(Me._txt_Nordine)
        Me.Controls.Add(Me._lbl_Nordine)
        Me.Controls.Add(Me._bn_esci)
        Me.Controls.Add(Me._cmbClienti)
        Me.Controls.Add(Me._lblCliente)
        Me.Controls.Add(Me._txtCodOrdine)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._lbl_barcode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A122_OrdiniControlloSemplificato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "A122_OrdiniControlloSemplificato"
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_barcode As System.Windows.Forms.Label
    Friend WithEvents _cmbClienti As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCliente As System.Windows.Forms.Label
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _txt_Nordine As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_Nordine As System.Windows.Forms.Label
    Friend WithEvents _txt_fornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_fornitore As System.Windows.Forms.Label
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_stampa As System.Windows.Forms.Button
    Friend WithEvents _chk_sommaQta As System.Windows.Forms.CheckBox
    Friend WithEvents _rb_singolo As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_totale As System.Windows.Forms.RadioButton
    Friend WithEvents bn_annullaUltOperazione As System.Windows.Forms.Button
End Class
