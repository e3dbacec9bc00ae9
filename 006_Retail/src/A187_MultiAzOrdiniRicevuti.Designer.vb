<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A187_MultiAzOrdiniRicevuti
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
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._gb_Dettaglio_Ordine = New System.Windows.Forms.GroupBox()
        Me._lst_descrizione = New System.Windows.Forms.ListBox()
        Me._lst_codici = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._rb_parzialirighe = New System.Windows.Forms.RadioButton()
        Me._dgv_lista = New System.Windows.Forms.DataGridView()
        Me._rb_completateRighe = New System.Windows.Forms.RadioButton()
        Me._rb_tutterighe = New System.Windows.Forms.RadioButton()
        Me._gb_buttons = New System.Windows.Forms.GroupBox()
        Me._bn_stampa_Evasi = New System.Windows.Forms.Button()
        Me._gb_ordini = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._cmb_ListaOrdini = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._txt_note = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._txt_destinazione = New System.Windows.Forms.TextBox()
        Me._gb_Dettaglio_Ordine.SuspendLayout()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_buttons.SuspendLayout()
        Me._gb_ordini.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(92, 19)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(62, 62)
        Me._bnEsci.TabIndex = 85
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_gb_Dettaglio_Ordine
        '
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label6)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_destinazione)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label5)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_note)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._lst_descrizione)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._lst_codici)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label4)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label3)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label2)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_barcode)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_descrizione)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_codice)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._rb_parzialirighe)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._dgv_lista)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._rb_completateRighe)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._rb_tutterighe)
        Me._gb_Dettaglio_Ordine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_Dettaglio_Ordine.ForeColor = System.Drawing.Color.White
        Me._gb_Dettaglio_Ordine.Location = New System.Drawing.Point(6, 102)
        Me._gb_Dettaglio_Ordine.Name = "_gb_Dettaglio_Ordine"
        Me._gb_Dettaglio_Ordine.Size = New System.Drawing.Size(804, 487)
        Me._gb_Dettaglio_Ordine.TabIndex = 88
        Me._gb_Dettaglio_Ordine.TabStop = False
        Me._gb_Dettaglio_Ordine.Text = "Lista Articoli"
        '
        '_lst_descrizione
        '
        Me._lst_descrizione.FormattingEnabled = True
        Me._lst_descrizione.Location = New System.Drawing.Point(116, 57)
        Me._lst_descrizione.Name = "_lst_descrizione"
        Me._lst_descrizione.Size = New System.Drawing.Size(223, 95)
        Me._lst_descrizione.TabIndex = 188
        '
        '_lst_codici
        '
        Me._lst_codici.FormattingEnabled = True
        Me._lst_codici.Location = New System.Drawing.Point(10, 57)
        Me._lst_codici.Name = "_lst_codici"
        Me._lst_codici.Size = New System.Drawing.Size(100, 95)
        Me._lst_codici.TabIndex = 187
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(342, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 186
        Me.Label4.Text = "Barcode"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(113, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 185
        Me.Label3.Text = "Descrizione"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Codice"
        '
        '_txt_barcode
        '
        Me._txt_barcode.Location = New System.Drawing.Point(345, 36)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(152, 20)
        Me._txt_barcode.TabIndex = 183
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.Location = New System.Drawing.Point(116, 36)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(223, 20)
        Me._txt_descrizione.TabIndex = 182
        '
        '_txt_codice
        '
        Me._txt_codice.Location = New System.Drawing.Point(10, 36)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(100, 20)
        Me._txt_codice.TabIndex = 181
        '
        '_rb_parzialirighe
        '
        Me._rb_parzialirighe.AutoSize = True
        Me._rb_parzialirighe.Location = New System.Drawing.Point(720, 440)
        Me._rb_parzialirighe.Name = "_rb_parzialirighe"
        Me._rb_parzialirighe.Size = New System.Drawing.Size(58, 17)
        Me._rb_parzialirighe.TabIndex = 98
        Me._rb_parzialirighe.Text = "Parziali"
        Me._rb_parzialirighe.UseVisualStyleBackColor = True
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        Me._dgv_lista.AllowUserToDeleteRows = False
        Me._dgv_lista.AllowUserToResizeColumns = False
        Me._dgv_lista.AllowUserToResizeRows = False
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
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_lista.Location = New System.Drawing.Point(10, 62)
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_lista.Size = New System.Drawing.Size(704, 372)
        Me._dgv_lista.TabIndex = 176
        '
        '_rb_completateRighe
        '
        Me._rb_completateRighe.AutoSize = True
        Me._rb_completateRighe.Location = New System.Drawing.Point(720, 463)
        Me._rb_completateRighe.Name = "_rb_completateRighe"
        Me._rb_completateRighe.Size = New System.Drawing.Size(78, 17)
        Me._rb_completateRighe.TabIndex = 99
        Me._rb_completateRighe.Text = "Completate"
        Me._rb_completateRighe.UseVisualStyleBackColor = True
        '
        '_rb_tutterighe
        '
        Me._rb_tutterighe.AutoSize = True
        Me._rb_tutterighe.Checked = True
        Me._rb_tutterighe.Location = New System.Drawing.Point(720, 417)
        Me._rb_tutterighe.Name = "_rb_tutterighe"
        Me._rb_tutterighe.Size = New System.Drawing.Size(50, 17)
        Me._rb_tutterighe.TabIndex = 97
        Me._rb_tutterighe.TabStop = True
        Me._rb_tutterighe.Text = "Tutte"
        Me._rb_tutterighe.UseVisualStyleBackColor = True
        '
        '_gb_buttons
        '
        Me._gb_buttons.Controls.Add(Me._bn_stampa_Evasi)
        Me._gb_buttons.Controls.Add(Me._bnEsci)
        Me._gb_buttons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_buttons.ForeColor = System.Drawing.Color.White
        Me._gb_buttons.Location = New System.Drawing.Point(650, 5)
        Me._gb_buttons.Name = "_gb_buttons"
        Me._gb_buttons.Size = New System.Drawing.Size(160, 91)
        Me._gb_buttons.TabIndex = 88
        Me._gb_buttons.TabStop = False
        '
        '_bn_stampa_Evasi
        '
        Me._bn_stampa_Evasi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa_Evasi.ForeColor = System.Drawing.Color.White
        Me._bn_stampa_Evasi.Location = New System.Drawing.Point(8, 19)
        Me._bn_stampa_Evasi.Name = "_bn_stampa_Evasi"
        Me._bn_stampa_Evasi.Size = New System.Drawing.Size(78, 62)
        Me._bn_stampa_Evasi.TabIndex = 87
        Me._bn_stampa_Evasi.Text = "Stampa DDT Evasi"
        Me._bn_stampa_Evasi.UseVisualStyleBackColor = False
        '
        '_gb_ordini
        '
        Me._gb_ordini.Controls.Add(Me.Label1)
        Me._gb_ordini.Controls.Add(Me._cmb_ListaOrdini)
        Me._gb_ordini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_ordini.ForeColor = System.Drawing.Color.White
        Me._gb_ordini.Location = New System.Drawing.Point(6, 5)
        Me._gb_ordini.Name = "_gb_ordini"
        Me._gb_ordini.Size = New System.Drawing.Size(638, 91)
        Me._gb_ordini.TabIndex = 89
        Me._gb_ordini.TabStop = False
        Me._gb_ordini.Text = "Ordini"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(471, 20)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Azienda       ||       Numero       ||   Data Creazione  ||  Data Spedizio" & _
            "ne"
        '
        '_cmb_ListaOrdini
        '
        Me._cmb_ListaOrdini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmb_ListaOrdini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_ListaOrdini.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_ListaOrdini.Location = New System.Drawing.Point(10, 47)
        Me._cmb_ListaOrdini.Name = "_cmb_ListaOrdini"
        Me._cmb_ListaOrdini.Size = New System.Drawing.Size(611, 21)
        Me._cmb_ListaOrdini.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 442)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "Note"
        '
        '_txt_note
        '
        Me._txt_note.Location = New System.Drawing.Point(10, 460)
        Me._txt_note.Name = "_txt_note"
        Me._txt_note.Size = New System.Drawing.Size(358, 20)
        Me._txt_note.TabIndex = 189
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(369, 443)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 192
        Me.Label6.Text = "Destinazione"
        '
        '_txt_destinazione
        '
        Me._txt_destinazione.Location = New System.Drawing.Point(372, 460)
        Me._txt_destinazione.Name = "_txt_destinazione"
        Me._txt_destinazione.Size = New System.Drawing.Size(342, 20)
        Me._txt_destinazione.TabIndex = 191
        '
        'A187_MultiAzOrdiniRicevuti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(822, 601)
        Me.Controls.Add(Me._gb_ordini)
        Me.Controls.Add(Me._gb_buttons)
        Me.Controls.Add(Me._gb_Dettaglio_Ordine)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A187_MultiAzOrdiniRicevuti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "A187_MultiAzOrdiniRicevuti"
        Me._gb_Dettaglio_Ordine.ResumeLayout(False)
        Me._gb_Dettaglio_Ordine.PerformLayout()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_buttons.ResumeLayout(False)
        Me._gb_ordini.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _gb_Dettaglio_Ordine As System.Windows.Forms.GroupBox
    Friend WithEvents _gb_buttons As System.Windows.Forms.GroupBox
    Friend WithEvents _gb_ordini As System.Windows.Forms.GroupBox
    Friend WithEvents _cmb_ListaOrdini As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _bn_stampa_Evasi As System.Windows.Forms.Button
    Friend WithEvents _rb_completateRighe As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_tutterighe As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_parzialirighe As System.Windows.Forms.RadioButton
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _lst_codici As System.Windows.Forms.ListBox
    Friend WithEvents _lst_descrizione As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _txt_note As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _txt_destinazione As System.Windows.Forms.TextBox
End Class
