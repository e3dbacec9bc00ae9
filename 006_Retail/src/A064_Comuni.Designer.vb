<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A064_Comuni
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
        Me._txtPrefisso = New System.Windows.Forms.TextBox
        Me._txtProvincia = New System.Windows.Forms.TextBox
        Me._txtCAP = New System.Windows.Forms.TextBox
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._lblPrefisso = New System.Windows.Forms.Label
        Me._lblProvincia = New System.Windows.Forms.Label
        Me._lblCAP = New System.Windows.Forms.Label
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_txtPrefisso
        '
        Me._txtPrefisso.Location = New System.Drawing.Point(216, 122)
        Me._txtPrefisso.Name = "_txtPrefisso"
        Me._txtPrefisso.Size = New System.Drawing.Size(83, 20)
        Me._txtPrefisso.TabIndex = 23
        '
        '_txtProvincia
        '
        Me._txtProvincia.Location = New System.Drawing.Point(114, 122)
        Me._txtProvincia.Name = "_txtProvincia"
        Me._txtProvincia.Size = New System.Drawing.Size(83, 20)
        Me._txtProvincia.TabIndex = 21
        '
        '_txtCAP
        '
        Me._txtCAP.Location = New System.Drawing.Point(12, 122)
        Me._txtCAP.Name = "_txtCAP"
        Me._txtCAP.Size = New System.Drawing.Size(83, 20)
        Me._txtCAP.TabIndex = 19
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(12, 69)
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(400, 20)
        Me._txtDescrizione.TabIndex = 17
        '
        '_txtCodice
        '
        Me._txtCodice.Location = New System.Drawing.Point(12, 25)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(83, 20)
        Me._txtCodice.TabIndex = 15
        '
        '_lblCodice
        '
        Me._lblCodice.AutoSize = True
        Me._lblCodice.Location = New System.Drawing.Point(12, 9)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(40, 13)
        Me._lblCodice.TabIndex = 14
        Me._lblCodice.Text = "Codice"
        '
        '_lblPrefisso
        '
        Me._lblPrefisso.AutoSize = True
        Me._lblPrefisso.Location = New System.Drawing.Point(213, 106)
        Me._lblPrefisso.Name = "_lblPrefisso"
        Me._lblPrefisso.Size = New System.Drawing.Size(44, 13)
        Me._lblPrefisso.TabIndex = 22
        Me._lblPrefisso.Text = "Prefisso"
        '
        '_lblProvincia
        '
        Me._lblProvincia.AutoSize = True
        Me._lblProvincia.Location = New System.Drawing.Point(111, 106)
        Me._lblProvincia.Name = "_lblProvincia"
        Me._lblProvincia.Size = New System.Drawing.Size(51, 13)
        Me._lblProvincia.TabIndex = 20
        Me._lblProvincia.Text = "Provincia"
        '
        '_lblCAP
        '
        Me._lblCAP.AutoSize = True
        Me._lblCAP.Location = New System.Drawing.Point(12, 106)
        Me._lblCAP.Name = "_lblCAP"
        Me._lblCAP.Size = New System.Drawing.Size(28, 13)
        Me._lblCAP.TabIndex = 18
        Me._lblCAP.Text = "CAP"
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.AutoSize = True
        Me._lblDescrizione.Location = New System.Drawing.Point(12, 53)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(62, 13)
        Me._lblDescrizione.TabIndex = 16
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(340, 180)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 27
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 180)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 26
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 180)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 25
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 180)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 24
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        'A064_Comuni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(423, 226)
        Me.Controls.Add(Me._txtPrefisso)
        Me.Controls.Add(Me._txtProvincia)
        Me.Controls.Add(Me._txtCAP)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._lblPrefisso)
        Me.Controls.Add(Me._lblProvincia)
        Me.Controls.Add(Me._lblCAP)
        Me.Controls.Add(Me._lblDescrizione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtPrefisso As System.Windows.Forms.TextBox
    Friend WithEvents _txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents _txtCAP As System.Windows.Forms.TextBox
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblPrefisso As System.Windows.Forms.Label
    Friend WithEvents _lblProvincia As System.Windows.Forms.Label
    Friend WithEvents _lblCAP As System.Windows.Forms.Label
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
End Class
