<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A060_Banche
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
        Me._txtCodbanca = New System.Windows.Forms.TextBox
        Me._lstListaAgenzia = New System.Windows.Forms.ListBox
        Me._bnAgenzia = New System.Windows.Forms.Button
        Me._chkAgenzia = New System.Windows.Forms.CheckBox
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblAgenzie = New System.Windows.Forms.Label
        Me._txtAbi = New System.Windows.Forms.TextBox
        Me._lblAbi = New System.Windows.Forms.Label
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._lblComune = New System.Windows.Forms.Label
        Me._txtDenominazionebanca = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblCodice = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtCodbanca
        '
        Me._txtCodbanca.Enabled = False
        Me._txtCodbanca.Location = New System.Drawing.Point(14, 26)
        Me._txtCodbanca.Name = "_txtCodbanca"
        Me._txtCodbanca.Size = New System.Drawing.Size(100, 20)
        Me._txtCodbanca.TabIndex = 33
        '
        '_lstListaAgenzia
        '
        Me._lstListaAgenzia.FormattingEnabled = True
        Me._lstListaAgenzia.Location = New System.Drawing.Point(88, 167)
        Me._lstListaAgenzia.Name = "_lstListaAgenzia"
        Me._lstListaAgenzia.ScrollAlwaysVisible = True
        Me._lstListaAgenzia.Size = New System.Drawing.Size(280, 199)
        Me._lstListaAgenzia.TabIndex = 27
        '
        '_bnAgenzia
        '
        Me._bnAgenzia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAgenzia.ForeColor = System.Drawing.Color.White
        Me._bnAgenzia.Location = New System.Drawing.Point(374, 167)
        Me._bnAgenzia.Name = "_bnAgenzia"
        Me._bnAgenzia.Size = New System.Drawing.Size(43, 24)
        Me._bnAgenzia.TabIndex = 28
        Me._bnAgenzia.Text = "..."
        Me._bnAgenzia.UseVisualStyleBackColor = False
        '
        '_chkAgenzia
        '
        Me._chkAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAgenzia.ForeColor = System.Drawing.Color.White
        Me._chkAgenzia.Location = New System.Drawing.Point(17, 167)
        Me._chkAgenzia.Name = "_chkAgenzia"
        Me._chkAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._chkAgenzia.TabIndex = 25
        Me._chkAgenzia.Text = "Agenzia"
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(170, 404)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 31
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(14, 404)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 29
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 404)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 30
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(342, 404)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 32
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblAgenzie
        '
        Me._lblAgenzie.ForeColor = System.Drawing.Color.White
        Me._lblAgenzie.Location = New System.Drawing.Point(85, 147)
        Me._lblAgenzie.Name = "_lblAgenzie"
        Me._lblAgenzie.Size = New System.Drawing.Size(100, 20)
        Me._lblAgenzie.TabIndex = 26
        Me._lblAgenzie.Text = "Agenzie Collegate"
        '
        '_txtAbi
        '
        Me._txtAbi.Location = New System.Drawing.Point(314, 110)
        Me._txtAbi.Name = "_txtAbi"
        Me._txtAbi.Size = New System.Drawing.Size(100, 20)
        Me._txtAbi.TabIndex = 24
        '
        '_lblAbi
        '
        Me._lblAbi.ForeColor = System.Drawing.Color.White
        Me._lblAbi.Location = New System.Drawing.Point(312, 93)
        Me._lblAbi.Name = "_lblAbi"
        Me._lblAbi.Size = New System.Drawing.Size(100, 20)
        Me._lblAbi.TabIndex = 23
        Me._lblAbi.Text = "Abi"
        '
        '_cmbComune
        '
        Me._cmbComune.Location = New System.Drawing.Point(14, 110)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(250, 21)
        Me._cmbComune.TabIndex = 22
        '
        '_lblComune
        '
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(12, 93)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(62, 23)
        Me._lblComune.TabIndex = 21
        Me._lblComune.Text = "Comune"
        '
        '_txtDenominazionebanca
        '
        Me._txtDenominazionebanca.Location = New System.Drawing.Point(14, 68)
        Me._txtDenominazionebanca.Name = "_txtDenominazionebanca"
        Me._txtDenominazionebanca.Size = New System.Drawing.Size(400, 20)
        Me._txtDenominazionebanca.TabIndex = 20
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(12, 51)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 19
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 9)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 18
        Me._lblCodice.Text = "Codice"
        '
        'A060_Banche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(429, 449)
        Me.Controls.Add(Me._txtCodbanca)
        Me.Controls.Add(Me._lstListaAgenzia)
        Me.Controls.Add(Me._bnAgenzia)
        Me.Controls.Add(Me._chkAgenzia)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._lblAgenzie)
        Me.Controls.Add(Me._txtAbi)
        Me.Controls.Add(Me._lblAbi)
        Me.Controls.Add(Me._cmbComune)
        Me.Controls.Add(Me._lblComune)
        Me.Controls.Add(Me._txtDenominazionebanca)
        Me.Controls.Add(Me._lblDenominazione)
        Me.Controls.Add(Me._lblCodice)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A060_Banche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodbanca As System.Windows.Forms.TextBox
    Friend WithEvents _lstListaAgenzia As System.Windows.Forms.ListBox
    Friend WithEvents _bnAgenzia As System.Windows.Forms.Button
    Friend WithEvents _chkAgenzia As System.Windows.Forms.CheckBox
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblAgenzie As System.Windows.Forms.Label
    Friend WithEvents _txtAbi As System.Windows.Forms.TextBox
    Friend WithEvents _lblAbi As System.Windows.Forms.Label
    Friend WithEvents _cmbComune As System.Windows.Forms.ComboBox
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazionebanca As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
End Class
