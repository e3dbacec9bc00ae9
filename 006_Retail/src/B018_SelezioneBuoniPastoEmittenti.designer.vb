<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B018_SelezioneBuoniPastoEmittenti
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
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._gbPagamenti = New System.Windows.Forms.GroupBox
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox
        Me._lblTipologie = New System.Windows.Forms.Label
        Me._gbDatiBanca = New System.Windows.Forms.GroupBox
        Me._txtBanca = New System.Windows.Forms.TextBox
        Me._lblBanca = New System.Windows.Forms.Label
        Me._bnAgenzia = New System.Windows.Forms.Button
        Me._bnBanca = New System.Windows.Forms.Button
        Me._txtAgenzia = New System.Windows.Forms.TextBox
        Me._lblAgenzia = New System.Windows.Forms.Label
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._lblComune = New System.Windows.Forms.Label
        Me._gbPagamenti.SuspendLayout()
        Me._gbDatiBanca.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 220)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 83
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(364, 220)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 84
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_gbPagamenti
        '
        Me._gbPagamenti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._lblTipologie)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(248, 12)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(188, 73)
        Me._gbPagamenti.TabIndex = 82
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Descrizione Pagamenti"
        '
        '_cmbPagamenti
        '
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(12, 34)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(166, 21)
        Me._cmbPagamenti.TabIndex = 36
        '
        '_lblTipologie
        '
        Me._lblTipologie.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblTipologie.ForeColor = System.Drawing.Color.White
        Me._lblTipologie.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologie.Name = "_lblTipologie"
        Me._lblTipologie.Size = New System.Drawing.Size(100, 20)
        Me._lblTipologie.TabIndex = 35
        Me._lblTipologie.Text = "Tipologie"
        '
        '_gbDatiBanca
        '
        Me._gbDatiBanca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbDatiBanca.Controls.Add(Me._txtBanca)
        Me._gbDatiBanca.Controls.Add(Me._lblBanca)
        Me._gbDatiBanca.Controls.Add(Me._bnAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._bnBanca)
        Me._gbDatiBanca.Controls.Add(Me._txtAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._lblAgenzia)
        Me._gbDatiBanca.ForeColor = System.Drawing.Color.White
        Me._gbDatiBanca.Location = New System.Drawing.Point(12, 91)
        Me._gbDatiBanca.Name = "_gbDatiBanca"
        Me._gbDatiBanca.Size = New System.Drawing.Size(424, 112)
        Me._gbDatiBanca.TabIndex = 81
        Me._gbDatiBanca.TabStop = False
        Me._gbDatiBanca.Text = "Dati Bancari"
        '
        '_txtBanca
        '
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(12, 34)
        Me._txtBanca.MaxLength = 11
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.Size = New System.Drawing.Size(200, 20)
        Me._txtBanca.TabIndex = 39
        '
        '_lblBanca
        '
        Me._lblBanca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(10, 17)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(100, 20)
        Me._lblBanca.TabIndex = 38
        Me._lblBanca.Text = "Banca"
        '
        '_bnAgenzia
        '
        Me._bnAgenzia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAgenzia.ForeColor = System.Drawing.Color.White
        Me._bnAgenzia.Location = New System.Drawing.Point(224, 77)
        Me._bnAgenzia.Name = "_bnAgenzia"
        Me._bnAgenzia.Size = New System.Drawing.Size(40, 23)
        Me._bnAgenzia.TabIndex = 49
        Me._bnAgenzia.Text = "..."
        Me._bnAgenzia.UseVisualStyleBackColor = False
        '
        '_bnBanca
        '
        Me._bnBanca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnBanca.ForeColor = System.Drawing.Color.White
        Me._bnBanca.Location = New System.Drawing.Point(224, 33)
        Me._bnBanca.Name = "_bnBanca"
        Me._bnBanca.Size = New System.Drawing.Size(40, 23)
        Me._bnBanca.TabIndex = 40
        Me._bnBanca.Text = "..."
        Me._bnBanca.UseVisualStyleBackColor = False
        '
        '_txtAgenzia
        '
        Me._txtAgenzia.ForeColor = System.Drawing.Color.Black
        Me._txtAgenzia.Location = New System.Drawing.Point(12, 78)
        Me._txtAgenzia.MaxLength = 16
        Me._txtAgenzia.Name = "_txtAgenzia"
        Me._txtAgenzia.Size = New System.Drawing.Size(199, 20)
        Me._txtAgenzia.TabIndex = 48
        '
        '_lblAgenzia
        '
        Me._lblAgenzia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAgenzia.ForeColor = System.Drawing.Color.White
        Me._lblAgenzia.Location = New System.Drawing.Point(10, 61)
        Me._lblAgenzia.Name = "_lblAgenzia"
        Me._lblAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblAgenzia.TabIndex = 47
        Me._lblAgenzia.Text = "Agenzia"
        '
        '_gbRecapiti
        '
        Me._gbRecapiti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbRecapiti.Controls.Add(Me._cmbComune)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(12, 12)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(230, 73)
        Me._gbRecapiti.TabIndex = 80
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Recapito "
        '
        '_cmbComune
        '
        Me._cmbComune.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbComune.FormattingEnabled = True
        Me._cmbComune.Location = New System.Drawing.Point(12, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(200, 21)
        Me._cmbComune.TabIndex = 3
        '
        '_lblComune
        '
        Me._lblComune.Location = New System.Drawing.Point(10, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(100, 23)
        Me._lblComune.TabIndex = 2
        Me._lblComune.Text = "Comune"
        '
        'B018_SelezioneBuoniPastoEmittenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(449, 265)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._gbPagamenti)
        Me.Controls.Add(Me._gbDatiBanca)
        Me.Controls.Add(Me._gbRecapiti)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B018_SelezioneBuoniPastoEmittenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbDatiBanca.ResumeLayout(False)
        Me._gbDatiBanca.PerformLayout()
        Me._gbRecapiti.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _gbPagamenti As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbPagamenti As System.Windows.Forms.ComboBox
    Friend WithEvents _lblTipologie As System.Windows.Forms.Label
    Friend WithEvents _gbDatiBanca As System.Windows.Forms.GroupBox
    Friend WithEvents _txtBanca As System.Windows.Forms.TextBox
    Friend WithEvents _lblBanca As System.Windows.Forms.Label
    Friend WithEvents _bnAgenzia As System.Windows.Forms.Button
    Friend WithEvents _bnBanca As System.Windows.Forms.Button
    Friend WithEvents _txtAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblAgenzia As System.Windows.Forms.Label
    Friend WithEvents _gbRecapiti As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbComune As System.Windows.Forms.ComboBox
    Friend WithEvents _lblComune As System.Windows.Forms.Label
End Class
