<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A053_EdicolaImportazioniRalretor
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
    'Non modificarla nella finestra dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._gb_totali = New System.Windows.Forms.GroupBox
        Me._lbl_totalevendite = New System.Windows.Forms.Label
        Me._txt_totalevendite = New System.Windows.Forms.TextBox
        Me._lbl_ntestate = New System.Windows.Forms.Label
        Me._txt_ntestate = New System.Windows.Forms.TextBox
        Me._lbl_ncopie = New System.Windows.Forms.Label
        Me._txt_ncopie = New System.Windows.Forms.TextBox
        Me._bn_esegui = New System.Windows.Forms.Button
        Me._bn_esci = New System.Windows.Forms.Button
        Me._bnAnteprima = New System.Windows.Forms.Button
        Me._gb_lista = New System.Windows.Forms.GroupBox
        Me._dgv_lista = New System.Windows.Forms.DataGridView
        Me._gb_filtri = New System.Windows.Forms.GroupBox
        Me._chk_illustrati = New System.Windows.Forms.CheckBox
        Me._chk_quotidiani = New System.Windows.Forms.CheckBox
        Me._lbl_data_import = New System.Windows.Forms.Label
        Me._dtp_data_import = New System.Windows.Forms.DateTimePicker
        Me._gb_totali.SuspendLayout()
        Me._gb_lista.SuspendLayout()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_filtri.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gb_totali
        '
        Me._gb_totali.Controls.Add(Me._txt_totalevendite)
        Me._gb_totali.Controls.Add(Me._txt_ntestate)
        Me._gb_totali.Controls.Add(Me._txt_ncopie)
        Me._gb_totali.Controls.Add(Me._lbl_totalevendite)
        Me._gb_totali.Controls.Add(Me._lbl_ntestate)
        Me._gb_totali.Controls.Add(Me._lbl_ncopie)
        Me._gb_totali.ForeColor = System.Drawing.Color.White
        Me._gb_totali.Location = New System.Drawing.Point(12, 136)
        Me._gb_totali.Name = "_gb_totali"
        Me._gb_totali.Size = New System.Drawing.Size(190, 160)
        Me._gb_totali.TabIndex = 52
        Me._gb_totali.TabStop = False
        Me._gb_totali.Text = "Totali"
        '
        '_lbl_totalevendite
        '
        Me._lbl_totalevendite.AutoSize = True
        Me._lbl_totalevendite.Location = New System.Drawing.Point(7, 109)
        Me._lbl_totalevendite.Name = "_lbl_totalevendite"
        Me._lbl_totalevendite.Size = New System.Drawing.Size(94, 13)
        Me._lbl_totalevendite.TabIndex = 46
        Me._lbl_totalevendite.Text = "Totale Prz Vendita"
        '
        '_txt_totalevendite
        '
        Me._txt_totalevendite.Location = New System.Drawing.Point(10, 125)
        Me._txt_totalevendite.Name = "_txt_totalevendite"
        Me._txt_totalevendite.Size = New System.Drawing.Size(170, 20)
        Me._txt_totalevendite.TabIndex = 47
        '
        '_lbl_ntestate
        '
        Me._lbl_ntestate.AutoSize = True
        Me._lbl_ntestate.Location = New System.Drawing.Point(6, 20)
        Me._lbl_ntestate.Name = "_lbl_ntestate"
        Me._lbl_ntestate.Size = New System.Drawing.Size(58, 13)
        Me._lbl_ntestate.TabIndex = 44
        Me._lbl_ntestate.Text = "N° Testate"
        '
        '_txt_ntestate
        '
        Me._txt_ntestate.Location = New System.Drawing.Point(9, 36)
        Me._txt_ntestate.Name = "_txt_ntestate"
        Me._txt_ntestate.Size = New System.Drawing.Size(171, 20)
        Me._txt_ntestate.TabIndex = 45
        '
        '_lbl_ncopie
        '
        Me._lbl_ncopie.AutoSize = True
        Me._lbl_ncopie.Location = New System.Drawing.Point(6, 63)
        Me._lbl_ncopie.Name = "_lbl_ncopie"
        Me._lbl_ncopie.Size = New System.Drawing.Size(49, 13)
        Me._lbl_ncopie.TabIndex = 42
        Me._lbl_ncopie.Text = "N° Copie"
        '
        '_txt_ncopie
        '
        Me._txt_ncopie.Location = New System.Drawing.Point(9, 79)
        Me._txt_ncopie.Name = "_txt_ncopie"
        Me._txt_ncopie.Size = New System.Drawing.Size(171, 20)
        Me._txt_ncopie.TabIndex = 43
        '
        '_bn_esegui
        '
        Me._bn_esegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esegui.ForeColor = System.Drawing.Color.White
        Me._bn_esegui.Location = New System.Drawing.Point(12, 463)
        Me._bn_esegui.Name = "_bn_esegui"
        Me._bn_esegui.Size = New System.Drawing.Size(190, 32)
        Me._bn_esegui.TabIndex = 51
        Me._bn_esegui.Text = "Esegui"
        Me._bn_esegui.UseVisualStyleBackColor = False
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(12, 539)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(190, 32)
        Me._bn_esci.TabIndex = 50
        Me._bn_esci.Text = "Esci"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_bnAnteprima
        '
        Me._bnAnteprima.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnteprima.ForeColor = System.Drawing.Color.White
        Me._bnAnteprima.Location = New System.Drawing.Point(12, 501)
        Me._bnAnteprima.Name = "_bnAnteprima"
        Me._bnAnteprima.Size = New System.Drawing.Size(190, 32)
        Me._bnAnteprima.TabIndex = 49
        Me._bnAnteprima.Text = "Anteprima"
        Me._bnAnteprima.UseVisualStyleBackColor = False
        '
        '_gb_lista
        '
        Me._gb_lista.Controls.Add(Me._dgv_lista)
        Me._gb_lista.ForeColor = System.Drawing.Color.White
        Me._gb_lista.Location = New System.Drawing.Point(208, 12)
        Me._gb_lista.Name = "_gb_lista"
        Me._gb_lista.Size = New System.Drawing.Size(721, 559)
        Me._gb_lista.TabIndex = 48
        Me._gb_lista.TabStop = False
        Me._gb_lista.Text = "Lista Articoli Ralretor"
        '
        '_dgv_lista
        '
        Me._dgv_lista.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        Me._dgv_lista.Location = New System.Drawing.Point(10, 16)
        Me._dgv_lista.Name = "_dgv_lista"
        Me._dgv_lista.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_lista.RowHeadersVisible = False
        Me._dgv_lista.Size = New System.Drawing.Size(703, 534)
        Me._dgv_lista.TabIndex = 0
        '
        '_gb_filtri
        '
        Me._gb_filtri.Controls.Add(Me._chk_illustrati)
        Me._gb_filtri.Controls.Add(Me._chk_quotidiani)
        Me._gb_filtri.Controls.Add(Me._lbl_data_import)
        Me._gb_filtri.Controls.Add(Me._dtp_data_import)
        Me._gb_filtri.ForeColor = System.Drawing.Color.White
        Me._gb_filtri.Location = New System.Drawing.Point(12, 12)
        Me._gb_filtri.Name = "_gb_filtri"
        Me._gb_filtri.Size = New System.Drawing.Size(190, 118)
        Me._gb_filtri.TabIndex = 47
        Me._gb_filtri.TabStop = False
        Me._gb_filtri.Text = "Filtri "
        '
        '_chk_illustrati
        '
        Me._chk_illustrati.AutoSize = True
        Me._chk_illustrati.Location = New System.Drawing.Point(120, 82)
        Me._chk_illustrati.Name = "_chk_illustrati"
        Me._chk_illustrati.Size = New System.Drawing.Size(61, 17)
        Me._chk_illustrati.TabIndex = 4
        Me._chk_illustrati.Text = "Illustrati"
        Me._chk_illustrati.UseVisualStyleBackColor = True
        '
        '_chk_quotidiani
        '
        Me._chk_quotidiani.AutoSize = True
        Me._chk_quotidiani.Checked = True
        Me._chk_quotidiani.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_quotidiani.Location = New System.Drawing.Point(13, 82)
        Me._chk_quotidiani.Name = "_chk_quotidiani"
        Me._chk_quotidiani.Size = New System.Drawing.Size(73, 17)
        Me._chk_quotidiani.TabIndex = 3
        Me._chk_quotidiani.Text = "Quotidiani"
        Me._chk_quotidiani.UseVisualStyleBackColor = True
        '
        '_lbl_data_import
        '
        Me._lbl_data_import.AutoSize = True
        Me._lbl_data_import.Location = New System.Drawing.Point(10, 20)
        Me._lbl_data_import.Name = "_lbl_data_import"
        Me._lbl_data_import.Size = New System.Drawing.Size(93, 13)
        Me._lbl_data_import.TabIndex = 1
        Me._lbl_data_import.Text = "Data Importazione"
        '
        '_dtp_data_import
        '
        Me._dtp_data_import.Location = New System.Drawing.Point(6, 39)
        Me._dtp_data_import.Name = "_dtp_data_import"
        Me._dtp_data_import.Size = New System.Drawing.Size(178, 20)
        Me._dtp_data_import.TabIndex = 0
        Me._dtp_data_import.Value = New Date(2010, 11, 1, 0, 0, 0, 0)
        '
        'A053_EdicolaImportazioniRalretor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(940, 586)
        Me.Controls.Add(Me._gb_totali)
        Me.Controls.Add(Me._bn_esegui)
        Me.Controls.Add(Me._bn_esci)
        Me.Controls.Add(Me._bnAnteprima)
        Me.Controls.Add(Me._gb_lista)
        Me.Controls.Add(Me._gb_filtri)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A053_EdicolaImportazioniRalretor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gb_totali.ResumeLayout(False)
        Me._gb_totali.PerformLayout()
        Me._gb_lista.ResumeLayout(False)
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_filtri.ResumeLayout(False)
        Me._gb_filtri.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gb_totali As System.Windows.Forms.GroupBox
    Friend WithEvents _lbl_totalevendite As System.Windows.Forms.Label
    Friend WithEvents _txt_totalevendite As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_ntestate As System.Windows.Forms.Label
    Friend WithEvents _txt_ntestate As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_ncopie As System.Windows.Forms.Label
    Friend WithEvents _txt_ncopie As System.Windows.Forms.TextBox
    Friend WithEvents _bn_esegui As System.Windows.Forms.Button
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _bnAnteprima As System.Windows.Forms.Button
    Friend WithEvents _gb_lista As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
    Friend WithEvents _gb_filtri As System.Windows.Forms.GroupBox
    Friend WithEvents _chk_illustrati As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_quotidiani As System.Windows.Forms.CheckBox
    Friend WithEvents _lbl_data_import As System.Windows.Forms.Label
    Friend WithEvents _dtp_data_import As System.Windows.Forms.DateTimePicker
End Class
