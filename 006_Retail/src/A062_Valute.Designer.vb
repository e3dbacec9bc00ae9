<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A062_Valute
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
        Me._txtImmagineDivisa = New System.Windows.Forms.TextBox()
        Me._txtDivDiRiferimento = New System.Windows.Forms.TextBox()
        Me._txtCambio = New System.Windows.Forms.TextBox()
        Me._txtDivisa = New System.Windows.Forms.TextBox()
        Me._txtCodDivisa = New System.Windows.Forms.TextBox()
        Me._lblImmagineDivisa = New System.Windows.Forms.Label()
        Me._bnCercaImmagine = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._lblDivisa = New System.Windows.Forms.Label()
        Me._lblCambio = New System.Windows.Forms.Label()
        Me._lblDivDiRiferimento = New System.Windows.Forms.Label()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me._bnConferma = New System.Windows.Forms.Button()
        Me._cmbDivDiRiferimento = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        '_txtImmagineDivisa
        '
        Me._txtImmagineDivisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtImmagineDivisa.Location = New System.Drawing.Point(14, 189)
        Me._txtImmagineDivisa.Name = "_txtImmagineDivisa"
        Me._txtImmagineDivisa.Size = New System.Drawing.Size(350, 20)
        Me._txtImmagineDivisa.TabIndex = 27
        '
        '_txtDivDiRiferimento
        '
        Me._txtDivDiRiferimento.BackColor = System.Drawing.Color.White
        Me._txtDivDiRiferimento.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDivDiRiferimento.Location = New System.Drawing.Point(123, 113)
        Me._txtDivDiRiferimento.Name = "_txtDivDiRiferimento"
        Me._txtDivDiRiferimento.ReadOnly = True
        Me._txtDivDiRiferimento.Size = New System.Drawing.Size(200, 20)
        Me._txtDivDiRiferimento.TabIndex = 24
        '
        '_txtCambio
        '
        Me._txtCambio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCambio.Location = New System.Drawing.Point(14, 113)
        Me._txtCambio.Name = "_txtCambio"
        Me._txtCambio.Size = New System.Drawing.Size(100, 20)
        Me._txtCambio.TabIndex = 22
        '
        '_txtDivisa
        '
        Me._txtDivisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDivisa.Location = New System.Drawing.Point(14, 73)
        Me._txtDivisa.Name = "_txtDivisa"
        Me._txtDivisa.Size = New System.Drawing.Size(403, 20)
        Me._txtDivisa.TabIndex = 20
        '
        '_txtCodDivisa
        '
        Me._txtCodDivisa.Enabled = False
        Me._txtCodDivisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodDivisa.Location = New System.Drawing.Point(14, 29)
        Me._txtCodDivisa.Name = "_txtCodDivisa"
        Me._txtCodDivisa.Size = New System.Drawing.Size(98, 20)
        Me._txtCodDivisa.TabIndex = 18
        '
        '_lblImmagineDivisa
        '
        Me._lblImmagineDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblImmagineDivisa.ForeColor = System.Drawing.Color.White
        Me._lblImmagineDivisa.Location = New System.Drawing.Point(12, 172)
        Me._lblImmagineDivisa.Name = "_lblImmagineDivisa"
        Me._lblImmagineDivisa.Size = New System.Drawing.Size(128, 16)
        Me._lblImmagineDivisa.TabIndex = 26
        Me._lblImmagineDivisa.Text = "Immagine divisa"
        '
        '_bnCercaImmagine
        '
        Me._bnCercaImmagine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCercaImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCercaImmagine.ForeColor = System.Drawing.Color.White
        Me._bnCercaImmagine.Location = New System.Drawing.Point(374, 187)
        Me._bnCercaImmagine.Name = "_bnCercaImmagine"
        Me._bnCercaImmagine.Size = New System.Drawing.Size(43, 23)
        Me._bnCercaImmagine.TabIndex = 28
        Me._bnCercaImmagine.Text = "..."
        Me._bnCercaImmagine.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(345, 245)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 32
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(179, 245)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 31
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(99, 245)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 30
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(17, 245)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 29
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblDivisa
        '
        Me._lblDivisa.ForeColor = System.Drawing.Color.White
        Me._lblDivisa.Location = New System.Drawing.Point(12, 54)
        Me._lblDivisa.Name = "_lblDivisa"
        Me._lblDivisa.Size = New System.Drawing.Size(100, 20)
        Me._lblDivisa.TabIndex = 19
        Me._lblDivisa.Text = "Divisa"
        '
        '_lblCambio
        '
        Me._lblCambio.ForeColor = System.Drawing.Color.White
        Me._lblCambio.Location = New System.Drawing.Point(12, 96)
        Me._lblCambio.Name = "_lblCambio"
        Me._lblCambio.Size = New System.Drawing.Size(100, 20)
        Me._lblCambio.TabIndex = 21
        Me._lblCambio.Text = "Cambio"
        '
        '_lblDivDiRiferimento
        '
        Me._lblDivDiRiferimento.ForeColor = System.Drawing.Color.White
        Me._lblDivDiRiferimento.Location = New System.Drawing.Point(121, 96)
        Me._lblDivDiRiferimento.Name = "_lblDivDiRiferimento"
        Me._lblDivDiRiferimento.Size = New System.Drawing.Size(150, 20)
        Me._lblDivDiRiferimento.TabIndex = 23
        Me._lblDivDiRiferimento.Text = "Divisa di Riferimento"
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 12)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 17
        Me._lblCodice.Text = "Codice"
        '
        'OpenFile
        '
        Me.OpenFile.Title = "Seleziona immagine"
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(329, 138)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(88, 24)
        Me._bnConferma.TabIndex = 34
        Me._bnConferma.Text = "Conferma"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_cmbDivDiRiferimento
        '
        Me._cmbDivDiRiferimento.BackColor = System.Drawing.Color.White
        Me._cmbDivDiRiferimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDivDiRiferimento.ForeColor = System.Drawing.Color.Black
        Me._cmbDivDiRiferimento.FormattingEnabled = True
        Me._cmbDivDiRiferimento.Location = New System.Drawing.Point(123, 139)
        Me._cmbDivDiRiferimento.Name = "_cmbDivDiRiferimento"
        Me._cmbDivDiRiferimento.Size = New System.Drawing.Size(200, 21)
        Me._cmbDivDiRiferimento.TabIndex = 33
        '
        'A062_Valute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(430, 289)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._cmbDivDiRiferimento)
        Me.Controls.Add(Me._txtImmagineDivisa)
        Me.Controls.Add(Me._txtDivDiRiferimento)
        Me.Controls.Add(Me._txtCambio)
        Me.Controls.Add(Me._txtDivisa)
        Me.Controls.Add(Me._txtCodDivisa)
        Me.Controls.Add(Me._lblImmagineDivisa)
        Me.Controls.Add(Me._bnCercaImmagine)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblDivisa)
        Me.Controls.Add(Me._lblCambio)
        Me.Controls.Add(Me._lblDivDiRiferimento)
        Me.Controls.Add(Me._lblCodice)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtImmagineDivisa As System.Windows.Forms.TextBox
    Friend WithEvents _txtDivDiRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents _txtCambio As System.Windows.Forms.TextBox
    Friend WithEvents _txtDivisa As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodDivisa As System.Windows.Forms.TextBox
    Friend WithEvents _lblImmagineDivisa As System.Windows.Forms.Label
    Friend WithEvents _bnCercaImmagine As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblDivisa As System.Windows.Forms.Label
    Friend WithEvents _lblCambio As System.Windows.Forms.Label
    Friend WithEvents _lblDivDiRiferimento As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _cmbDivDiRiferimento As System.Windows.Forms.ComboBox
End Class
