<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaAccessori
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblSottodescrizione = New System.Windows.Forms.Label
        Me._txtSottodescrizione = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._lblImmagine = New System.Windows.Forms.Label
        Me._txtImmagine = New System.Windows.Forms.TextBox
        Me._bnImmagine = New System.Windows.Forms.Button
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.Location = New System.Drawing.Point(3, 4)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(75, 13)
        Me._lblDescrizione.TabIndex = 0
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(6, 20)
        Me._txtDescrizione.MaxLength = 250
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(210, 20)
        Me._txtDescrizione.TabIndex = 1
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.Window
        Me._bnRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicerca.Location = New System.Drawing.Point(156, 125)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 42
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(6, 125)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 40
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.Window
        Me._bnElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnElimina.Location = New System.Drawing.Point(81, 125)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 41
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(267, 125)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 43
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblSottodescrizione
        '
        Me._lblSottodescrizione.Location = New System.Drawing.Point(3, 43)
        Me._lblSottodescrizione.Name = "_lblSottodescrizione"
        Me._lblSottodescrizione.Size = New System.Drawing.Size(99, 13)
        Me._lblSottodescrizione.TabIndex = 4
        Me._lblSottodescrizione.Text = "Sottodescrizione"
        '
        '_txtSottodescrizione
        '
        Me._txtSottodescrizione.Location = New System.Drawing.Point(6, 59)
        Me._txtSottodescrizione.MaxLength = 250
        Me._txtSottodescrizione.Name = "_txtSottodescrizione"
        Me._txtSottodescrizione.Size = New System.Drawing.Size(333, 20)
        Me._txtSottodescrizione.TabIndex = 5
        '
        '_lblCodice
        '
        Me._lblCodice.Location = New System.Drawing.Point(219, 4)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(51, 13)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.Text = "Codice"
        '
        '_txtCodice
        '
        Me._txtCodice.Location = New System.Drawing.Point(222, 20)
        Me._txtCodice.MaxLength = 10
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(117, 20)
        Me._txtCodice.TabIndex = 3
        '
        '_lblImmagine
        '
        Me._lblImmagine.Location = New System.Drawing.Point(3, 82)
        Me._lblImmagine.Name = "_lblImmagine"
        Me._lblImmagine.Size = New System.Drawing.Size(75, 13)
        Me._lblImmagine.TabIndex = 6
        Me._lblImmagine.Text = "Immagine"
        '
        '_txtImmagine
        '
        Me._txtImmagine.Location = New System.Drawing.Point(6, 98)
        Me._txtImmagine.MaxLength = 250
        Me._txtImmagine.Name = "_txtImmagine"
        Me._txtImmagine.Size = New System.Drawing.Size(287, 20)
        Me._txtImmagine.TabIndex = 7
        '
        '_bnImmagine
        '
        Me._bnImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnImmagine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnImmagine.Location = New System.Drawing.Point(299, 98)
        Me._bnImmagine.Name = "_bnImmagine"
        Me._bnImmagine.Size = New System.Drawing.Size(40, 20)
        Me._bnImmagine.TabIndex = 8
        Me._bnImmagine.Text = "..."
        '
        '_OpenFile
        '
        Me._OpenFile.RestoreDirectory = True
        Me._OpenFile.Title = "Seleziona"
        '
        'SpiaggiaAccessori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 163)
        Me.Controls.Add(Me._bnImmagine)
        Me.Controls.Add(Me._txtImmagine)
        Me.Controls.Add(Me._lblImmagine)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._txtSottodescrizione)
        Me.Controls.Add(Me._lblSottodescrizione)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._lblDescrizione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaAccessori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblSottodescrizione As System.Windows.Forms.Label
    Friend WithEvents _txtSottodescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _lblImmagine As System.Windows.Forms.Label
    Friend WithEvents _txtImmagine As System.Windows.Forms.TextBox
    Friend WithEvents _bnImmagine As System.Windows.Forms.Button
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog
End Class
