<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A031_Multifornitori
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._txtPrezzo = New System.Windows.Forms.TextBox
        Me._lblPrezzo = New System.Windows.Forms.Label
        Me._txtCodArtFornitore = New System.Windows.Forms.TextBox
        Me._lblCodArtFornitore = New System.Windows.Forms.Label
        Me._txtDescrizioneArticolo = New System.Windows.Forms.TextBox
        Me._lblDescrizioneArticolo = New System.Windows.Forms.Label
        Me._txtNomeBreve = New System.Windows.Forms.TextBox
        Me._lblNomeBreve = New System.Windows.Forms.Label
        Me._bnSelectArticolo = New System.Windows.Forms.Button
        Me._txtCodArticolo = New System.Windows.Forms.TextBox
        Me._lblCodArticolo = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._cmbFornitori = New System.Windows.Forms.ComboBox
        Me._lblFornitore = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtPrezzo
        '
        Me._txtPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrezzo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzo.Location = New System.Drawing.Point(177, 140)
        Me._txtPrezzo.Name = "_txtPrezzo"
        Me._txtPrezzo.Size = New System.Drawing.Size(100, 20)
        Me._txtPrezzo.TabIndex = 29
        '
        '_lblPrezzo
        '
        Me._lblPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrezzo.ForeColor = System.Drawing.Color.White
        Me._lblPrezzo.Location = New System.Drawing.Point(174, 123)
        Me._lblPrezzo.Name = "_lblPrezzo"
        Me._lblPrezzo.Size = New System.Drawing.Size(100, 20)
        Me._lblPrezzo.TabIndex = 28
        Me._lblPrezzo.Text = "Prezzo di acquisto"
        '
        '_txtCodArtFornitore
        '
        Me._txtCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArtFornitore.Location = New System.Drawing.Point(12, 140)
        Me._txtCodArtFornitore.Name = "_txtCodArtFornitore"
        Me._txtCodArtFornitore.Size = New System.Drawing.Size(120, 20)
        Me._txtCodArtFornitore.TabIndex = 27
        '
        '_lblCodArtFornitore
        '
        Me._lblCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodArtFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodArtFornitore.Location = New System.Drawing.Point(9, 123)
        Me._lblCodArtFornitore.Name = "_lblCodArtFornitore"
        Me._lblCodArtFornitore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodArtFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblCodArtFornitore.TabIndex = 26
        Me._lblCodArtFornitore.Text = "Cod. Art. Fornitore"
        '
        '_txtDescrizioneArticolo
        '
        Me._txtDescrizioneArticolo.BackColor = System.Drawing.SystemColors.Window
        Me._txtDescrizioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDescrizioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDescrizioneArticolo.Location = New System.Drawing.Point(13, 33)
        Me._txtDescrizioneArticolo.Name = "_txtDescrizioneArticolo"
        Me._txtDescrizioneArticolo.ReadOnly = True
        Me._txtDescrizioneArticolo.Size = New System.Drawing.Size(250, 20)
        Me._txtDescrizioneArticolo.TabIndex = 21
        '
        '_lblDescrizioneArticolo
        '
        Me._lblDescrizioneArticolo.AutoSize = True
        Me._lblDescrizioneArticolo.Location = New System.Drawing.Point(12, 17)
        Me._lblDescrizioneArticolo.Name = "_lblDescrizioneArticolo"
        Me._lblDescrizioneArticolo.Size = New System.Drawing.Size(99, 13)
        Me._lblDescrizioneArticolo.TabIndex = 20
        Me._lblDescrizioneArticolo.Text = "Descrizione articolo"
        '
        '_txtNomeBreve
        '
        Me._txtNomeBreve.BackColor = System.Drawing.SystemColors.Window
        Me._txtNomeBreve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNomeBreve.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNomeBreve.Location = New System.Drawing.Point(177, 83)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.ReadOnly = True
        Me._txtNomeBreve.Size = New System.Drawing.Size(250, 20)
        Me._txtNomeBreve.TabIndex = 25
        '
        '_lblNomeBreve
        '
        Me._lblNomeBreve.Location = New System.Drawing.Point(175, 66)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(110, 20)
        Me._lblNomeBreve.TabIndex = 24
        Me._lblNomeBreve.Text = "Nome breve fornitore"
        '
        '_bnSelectArticolo
        '
        Me._bnSelectArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSelectArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSelectArticolo.Location = New System.Drawing.Point(269, 31)
        Me._bnSelectArticolo.Name = "_bnSelectArticolo"
        Me._bnSelectArticolo.Size = New System.Drawing.Size(43, 23)
        Me._bnSelectArticolo.TabIndex = 19
        Me._bnSelectArticolo.Text = "..."
        Me._bnSelectArticolo.UseVisualStyleBackColor = False
        '
        '_txtCodArticolo
        '
        Me._txtCodArticolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txtCodArticolo.Enabled = False
        Me._txtCodArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArticolo.Location = New System.Drawing.Point(328, 33)
        Me._txtCodArticolo.Name = "_txtCodArticolo"
        Me._txtCodArticolo.ReadOnly = True
        Me._txtCodArticolo.Size = New System.Drawing.Size(99, 20)
        Me._txtCodArticolo.TabIndex = 18
        '
        '_lblCodArticolo
        '
        Me._lblCodArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodArticolo.ForeColor = System.Drawing.Color.White
        Me._lblCodArticolo.Location = New System.Drawing.Point(326, 16)
        Me._lblCodArticolo.Name = "_lblCodArticolo"
        Me._lblCodArticolo.Size = New System.Drawing.Size(100, 20)
        Me._lblCodArticolo.TabIndex = 17
        Me._lblCodArticolo.Text = "Codice articolo"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(355, 193)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 32
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 193)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 31
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 193)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 30
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_cmbFornitori
        '
        Me._cmbFornitori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbFornitori.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbFornitori.FormattingEnabled = True
        Me._cmbFornitori.Location = New System.Drawing.Point(12, 83)
        Me._cmbFornitori.MaxDropDownItems = 7
        Me._cmbFornitori.MaxLength = 32767
        Me._cmbFornitori.Name = "_cmbFornitori"
        Me._cmbFornitori.Size = New System.Drawing.Size(150, 21)
        Me._cmbFornitori.TabIndex = 23
        '
        '_lblFornitore
        '
        Me._lblFornitore.Location = New System.Drawing.Point(10, 66)
        Me._lblFornitore.Name = "_lblFornitore"
        Me._lblFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblFornitore.TabIndex = 22
        Me._lblFornitore.Text = "Fornitore"
        '
        'A031_Multifornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(441, 239)
        Me.Controls.Add(Me._txtPrezzo)
        Me.Controls.Add(Me._lblPrezzo)
        Me.Controls.Add(Me._txtCodArtFornitore)
        Me.Controls.Add(Me._lblCodArtFornitore)
        Me.Controls.Add(Me._txtDescrizioneArticolo)
        Me.Controls.Add(Me._lblDescrizioneArticolo)
        Me.Controls.Add(Me._txtNomeBreve)
        Me.Controls.Add(Me._lblNomeBreve)
        Me.Controls.Add(Me._bnSelectArticolo)
        Me.Controls.Add(Me._txtCodArticolo)
        Me.Controls.Add(Me._lblCodArticolo)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._cmbFornitori)
        Me.Controls.Add(Me._lblFornitore)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _txtPrezzo As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzo As System.Windows.Forms.Label
    Friend WithEvents _txtCodArtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodArtFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneArticolo As System.Windows.Forms.Label
    Friend WithEvents _txtNomeBreve As System.Windows.Forms.TextBox
    Friend WithEvents _lblNomeBreve As System.Windows.Forms.Label
    Friend WithEvents _bnSelectArticolo As System.Windows.Forms.Button
    Friend WithEvents _txtCodArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodArticolo As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _cmbFornitori As System.Windows.Forms.ComboBox
    Friend WithEvents _lblFornitore As System.Windows.Forms.Label
End Class
