<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A184_GestioneAsporto    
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._lblDescNomePrenotazione = New System.Windows.Forms.Label()
        Me._btnInserisci = New System.Windows.Forms.Button()
        Me._dgvAsporto = New System.Windows.Forms.DataGridView()
        Me._lblDescPerIl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._btnDecOrario = New System.Windows.Forms.Button()
        Me._btnIncOrario = New System.Windows.Forms.Button()
        Me._lblOrario = New System.Windows.Forms.Label()
        Me._lblNomePrenotazione = New System.Windows.Forms.Label()
        Me._lblDescSenzaPrenotazione = New System.Windows.Forms.Label()
        Me._timerAggiorna = New System.Windows.Forms.Timer(Me.components)
        Me._btnClienteNoto = New System.Windows.Forms.Button()
        Me._lblCodiceClienteNoto = New System.Windows.Forms.Label()
        Me._lblData = New System.Windows.Forms.Label()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me._dgvAsporto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(780, 552)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(128, 44)
        Me._bnAnnulla.TabIndex = 10
        Me._bnAnnulla.Text = "ESCI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblDescNomePrenotazione
        '
        Me._lblDescNomePrenotazione.ForeColor = System.Drawing.Color.White
        Me._lblDescNomePrenotazione.Location = New System.Drawing.Point(14, 492)
        Me._lblDescNomePrenotazione.Name = "_lblDescNomePrenotazione"
        Me._lblDescNomePrenotazione.Size = New System.Drawing.Size(264, 20)
        Me._lblDescNomePrenotazione.TabIndex = 0
        Me._lblDescNomePrenotazione.Text = "NOME "
        '
        '_btnInserisci
        '
        Me._btnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInserisci.ForeColor = System.Drawing.Color.White
        Me._btnInserisci.Location = New System.Drawing.Point(780, 500)
        Me._btnInserisci.Name = "_btnInserisci"
        Me._btnInserisci.Size = New System.Drawing.Size(126, 44)
        Me._btnInserisci.TabIndex = 11
        Me._btnInserisci.Text = "INSERISCI"
        Me._btnInserisci.UseVisualStyleBackColor = False
        '
        '_dgvAsporto
        '
        Me._dgvAsporto.AllowUserToAddRows = False
        Me._dgvAsporto.AllowUserToDeleteRows = False
        Me._dgvAsporto.AllowUserToResizeColumns = False
        Me._dgvAsporto.AllowUserToResizeRows = False
        Me._dgvAsporto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvAsporto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvAsporto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvAsporto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column5, Me.Column8, Me.Column9, Me.Column10, Me.Column13, Me.Column14})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvAsporto.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgvAsporto.Location = New System.Drawing.Point(9, 7)
        Me._dgvAsporto.Name = "_dgvAsporto"
        Me._dgvAsporto.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvAsporto.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvAsporto.RowHeadersVisible = False
        Me._dgvAsporto.RowTemplate.Height = 30
        Me._dgvAsporto.RowTemplate.ReadOnly = True
        Me._dgvAsporto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvAsporto.Size = New System.Drawing.Size(899, 462)
        Me._dgvAsporto.TabIndex = 0
        '
        '_lblDescPerIl
        '
        Me._lblDescPerIl.ForeColor = System.Drawing.Color.White
        Me._lblDescPerIl.Location = New System.Drawing.Point(22, 543)
        Me._lblDescPerIl.Name = "_lblDescPerIl"
        Me._lblDescPerIl.Size = New System.Drawing.Size(135, 20)
        Me._lblDescPerIl.TabIndex = 5
        Me._lblDescPerIl.Text = "PER IL"
        Me._lblDescPerIl.Visible = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(550, 492)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "ALLE"
        '
        '_btnDecOrario
        '
        Me._btnDecOrario.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnDecOrario.ForeColor = System.Drawing.Color.White
        Me._btnDecOrario.Location = New System.Drawing.Point(472, 506)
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
        Me._btnIncOrario.Location = New System.Drawing.Point(691, 506)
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
        Me._lblOrario.Location = New System.Drawing.Point(549, 512)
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
        Me._lblNomePrenotazione.Location = New System.Drawing.Point(17, 512)
        Me._lblNomePrenotazione.Name = "_lblNomePrenotazione"
        Me._lblNomePrenotazione.Size = New System.Drawing.Size(292, 20)
        Me._lblNomePrenotazione.TabIndex = 1
        Me._lblNomePrenotazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me._btnClienteNoto.Location = New System.Drawing.Point(315, 500)
        Me._btnClienteNoto.Name = "_btnClienteNoto"
        Me._btnClienteNoto.Size = New System.Drawing.Size(140, 44)
        Me._btnClienteNoto.TabIndex = 2
        Me._btnClienteNoto.Text = "CLIENTE NOTO"
        Me._btnClienteNoto.UseVisualStyleBackColor = False
        '
        '_lblCodiceClienteNoto
        '
        Me._lblCodiceClienteNoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblCodiceClienteNoto.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceClienteNoto.Location = New System.Drawing.Point(240, 560)
        Me._lblCodiceClienteNoto.Name = "_lblCodiceClienteNoto"
        Me._lblCodiceClienteNoto.Size = New System.Drawing.Size(126, 20)
        Me._lblCodiceClienteNoto.TabIndex = 3
        Me._lblCodiceClienteNoto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceClienteNoto.Visible = False
        '
        '_lblData
        '
        Me._lblData.BackColor = System.Drawing.Color.Blue
        Me._lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblData.ForeColor = System.Drawing.Color.White
        Me._lblData.Location = New System.Drawing.Point(14, 560)
        Me._lblData.Name = "_lblData"
        Me._lblData.Size = New System.Drawing.Size(211, 20)
        Me._lblData.TabIndex = 6
        Me._lblData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblData.Visible = False
        '
        'Column0
        '
        Me.Column0.DataPropertyName = "NUMEROCONTO"
        Me.Column0.HeaderText = "NUMEROCONTO"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Visible = False
        Me.Column0.Width = 70
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DATA"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "DATA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 120
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "NOME"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "NOME"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 400
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "STATO"
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "STATO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 160
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "FN3"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Red
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "ID"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column9.HeaderText = "ID"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Visible = False
        Me.Column9.Width = 70
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "DATAPRENOTAZIONE"
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column10.HeaderText = "DATAPRENOTAZIONE"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Visible = False
        Me.Column10.Width = 120
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "STATOPRENOTAZIONE"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column13.HeaderText = "STATOPRENOTAZIONE"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Visible = False
        Me.Column13.Width = 40
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "CODICECLIENTE"
        Me.Column14.HeaderText = "CODICECLIENTE"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Visible = False
        '
        'A184_GestioneAsporto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(918, 608)
        Me.Controls.Add(Me._btnDecOrario)
        Me.Controls.Add(Me._lblData)
        Me.Controls.Add(Me._lblOrario)
        Me.Controls.Add(Me._btnIncOrario)
        Me.Controls.Add(Me._lblCodiceClienteNoto)
        Me.Controls.Add(Me._lblNomePrenotazione)
        Me.Controls.Add(Me._lblDescSenzaPrenotazione)
        Me.Controls.Add(Me._lblDescNomePrenotazione)
        Me.Controls.Add(Me._btnClienteNoto)
        Me.Controls.Add(Me._dgvAsporto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._btnInserisci)
        Me.Controls.Add(Me._lblDescPerIl)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A184_GestioneAsporto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvAsporto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblDescNomePrenotazione As System.Windows.Forms.Label
    Friend WithEvents _btnInserisci As System.Windows.Forms.Button
    Friend WithEvents _dgvAsporto As System.Windows.Forms.DataGridView
    Friend WithEvents _lblDescPerIl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _btnDecOrario As System.Windows.Forms.Button
    Friend WithEvents _btnIncOrario As System.Windows.Forms.Button
    Friend WithEvents _lblOrario As System.Windows.Forms.Label
    Friend WithEvents _lblNomePrenotazione As System.Windows.Forms.Label
    Friend WithEvents _lblDescSenzaPrenotazione As System.Windows.Forms.Label
    Friend WithEvents _timerAggiorna As System.Windows.Forms.Timer
    Friend WithEvents _btnClienteNoto As System.Windows.Forms.Button
    Friend WithEvents _lblCodiceClienteNoto As System.Windows.Forms.Label
    Friend WithEvents _lblData As System.Windows.Forms.Label
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
