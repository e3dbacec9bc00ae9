<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaOggetti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose( ByVal disposing As Boolean )
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose( disposing )
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._tabOggetti = New System.Windows.Forms.TabControl
        Me._tbpOmbrelloni = New System.Windows.Forms.TabPage
        Me._tbpCabine = New System.Windows.Forms.TabPage
        Me._txtNumeroOmb = New System.Windows.Forms.TextBox
        Me._lblNumeroOmb = New System.Windows.Forms.Label
        Me._txtNoteOmb = New System.Windows.Forms.TextBox
        Me._lblNoteOmb = New System.Windows.Forms.Label
        Me._txtDescrizioneOmb = New System.Windows.Forms.TextBox
        Me._lblDescrizioneOmb = New System.Windows.Forms.Label
        Me._tbpSiti = New System.Windows.Forms.TabPage
        Me._txtNumeroCab = New System.Windows.Forms.TextBox
        Me._lblNumeroCab = New System.Windows.Forms.Label
        Me._txtNoteCab = New System.Windows.Forms.TextBox
        Me._lblNoteCab = New System.Windows.Forms.Label
        Me._txtDescrizioneCab = New System.Windows.Forms.TextBox
        Me._lblDescrizioneCab = New System.Windows.Forms.Label
        Me._txtNumeroSit = New System.Windows.Forms.TextBox
        Me._lblNumeroSit = New System.Windows.Forms.Label
        Me._txtNoteSit = New System.Windows.Forms.TextBox
        Me._lblNoteSit = New System.Windows.Forms.Label
        Me._txtDescrizioneSit = New System.Windows.Forms.TextBox
        Me._lblDescrizioneSit = New System.Windows.Forms.Label
        Me._tabOggetti.SuspendLayout()
        Me._tbpOmbrelloni.SuspendLayout()
        Me._tbpCabine.SuspendLayout()
        Me._tbpSiti.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.Window
        Me._bnRicerca.Enabled = False
        Me._bnRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicerca.Location = New System.Drawing.Point(158, 133)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 102
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(8, 133)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 100
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.Window
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnElimina.Location = New System.Drawing.Point(83, 133)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 101
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(297, 133)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 103
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_tabOggetti
        '
        Me._tabOggetti.Controls.Add(Me._tbpOmbrelloni)
        Me._tabOggetti.Controls.Add(Me._tbpCabine)
        Me._tabOggetti.Controls.Add(Me._tbpSiti)
        Me._tabOggetti.Location = New System.Drawing.Point(8, 3)
        Me._tabOggetti.Name = "_tabOggetti"
        Me._tabOggetti.Padding = New System.Drawing.Point(41, 3)
        Me._tabOggetti.SelectedIndex = 0
        Me._tabOggetti.Size = New System.Drawing.Size(361, 124)
        Me._tabOggetti.TabIndex = 0
        '
        '_tbpOmbrelloni
        '
        Me._tbpOmbrelloni.Controls.Add(Me._txtNumeroOmb)
        Me._tbpOmbrelloni.Controls.Add(Me._lblNumeroOmb)
        Me._tbpOmbrelloni.Controls.Add(Me._txtNoteOmb)
        Me._tbpOmbrelloni.Controls.Add(Me._lblNoteOmb)
        Me._tbpOmbrelloni.Controls.Add(Me._txtDescrizioneOmb)
        Me._tbpOmbrelloni.Controls.Add(Me._lblDescrizioneOmb)
        Me._tbpOmbrelloni.Location = New System.Drawing.Point(4, 22)
        Me._tbpOmbrelloni.Name = "_tbpOmbrelloni"
        Me._tbpOmbrelloni.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpOmbrelloni.Size = New System.Drawing.Size(353, 98)
        Me._tbpOmbrelloni.TabIndex = 0
        Me._tbpOmbrelloni.Text = "Ombrelloni"
        Me._tbpOmbrelloni.UseVisualStyleBackColor = True
        '
        '_tbpCabine
        '
        Me._tbpCabine.Controls.Add(Me._txtNumeroCab)
        Me._tbpCabine.Controls.Add(Me._lblNumeroCab)
        Me._tbpCabine.Controls.Add(Me._txtNoteCab)
        Me._tbpCabine.Controls.Add(Me._lblNoteCab)
        Me._tbpCabine.Controls.Add(Me._txtDescrizioneCab)
        Me._tbpCabine.Controls.Add(Me._lblDescrizioneCab)
        Me._tbpCabine.Location = New System.Drawing.Point(4, 22)
        Me._tbpCabine.Name = "_tbpCabine"
        Me._tbpCabine.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpCabine.Size = New System.Drawing.Size(353, 98)
        Me._tbpCabine.TabIndex = 1
        Me._tbpCabine.Text = "Cabine"
        Me._tbpCabine.UseVisualStyleBackColor = True
        '
        '_txtNumeroOmb
        '
        Me._txtNumeroOmb.Location = New System.Drawing.Point(271, 26)
        Me._txtNumeroOmb.MaxLength = 250
        Me._txtNumeroOmb.Name = "_txtNumeroOmb"
        Me._txtNumeroOmb.Size = New System.Drawing.Size(72, 20)
        Me._txtNumeroOmb.TabIndex = 13
        '
        '_lblNumeroOmb
        '
        Me._lblNumeroOmb.Location = New System.Drawing.Point(268, 10)
        Me._lblNumeroOmb.Name = "_lblNumeroOmb"
        Me._lblNumeroOmb.Size = New System.Drawing.Size(75, 13)
        Me._lblNumeroOmb.TabIndex = 11
        Me._lblNumeroOmb.Text = "Numero"
        '
        '_txtNoteOmb
        '
        Me._txtNoteOmb.Location = New System.Drawing.Point(10, 65)
        Me._txtNoteOmb.MaxLength = 250
        Me._txtNoteOmb.Name = "_txtNoteOmb"
        Me._txtNoteOmb.Size = New System.Drawing.Size(333, 20)
        Me._txtNoteOmb.TabIndex = 15
        '
        '_lblNoteOmb
        '
        Me._lblNoteOmb.Location = New System.Drawing.Point(7, 49)
        Me._lblNoteOmb.Name = "_lblNoteOmb"
        Me._lblNoteOmb.Size = New System.Drawing.Size(99, 13)
        Me._lblNoteOmb.TabIndex = 14
        Me._lblNoteOmb.Text = "Note"
        '
        '_txtDescrizioneOmb
        '
        Me._txtDescrizioneOmb.Location = New System.Drawing.Point(10, 26)
        Me._txtDescrizioneOmb.MaxLength = 250
        Me._txtDescrizioneOmb.Name = "_txtDescrizioneOmb"
        Me._txtDescrizioneOmb.Size = New System.Drawing.Size(255, 20)
        Me._txtDescrizioneOmb.TabIndex = 12
        '
        '_lblDescrizioneOmb
        '
        Me._lblDescrizioneOmb.Location = New System.Drawing.Point(7, 10)
        Me._lblDescrizioneOmb.Name = "_lblDescrizioneOmb"
        Me._lblDescrizioneOmb.Size = New System.Drawing.Size(75, 13)
        Me._lblDescrizioneOmb.TabIndex = 10
        Me._lblDescrizioneOmb.Text = "Descrizione"
        '
        '_tbpSiti
        '
        Me._tbpSiti.Controls.Add(Me._txtNumeroSit)
        Me._tbpSiti.Controls.Add(Me._lblNumeroSit)
        Me._tbpSiti.Controls.Add(Me._txtNoteSit)
        Me._tbpSiti.Controls.Add(Me._lblNoteSit)
        Me._tbpSiti.Controls.Add(Me._txtDescrizioneSit)
        Me._tbpSiti.Controls.Add(Me._lblDescrizioneSit)
        Me._tbpSiti.Location = New System.Drawing.Point(4, 22)
        Me._tbpSiti.Name = "_tbpSiti"
        Me._tbpSiti.Size = New System.Drawing.Size(353, 98)
        Me._tbpSiti.TabIndex = 2
        Me._tbpSiti.Text = "Siti"
        Me._tbpSiti.UseVisualStyleBackColor = True
        '
        '_txtNumeroCab
        '
        Me._txtNumeroCab.Location = New System.Drawing.Point(271, 26)
        Me._txtNumeroCab.MaxLength = 250
        Me._txtNumeroCab.Name = "_txtNumeroCab"
        Me._txtNumeroCab.Size = New System.Drawing.Size(72, 20)
        Me._txtNumeroCab.TabIndex = 23
        '
        '_lblNumeroCab
        '
        Me._lblNumeroCab.Location = New System.Drawing.Point(268, 10)
        Me._lblNumeroCab.Name = "_lblNumeroCab"
        Me._lblNumeroCab.Size = New System.Drawing.Size(75, 13)
        Me._lblNumeroCab.TabIndex = 21
        Me._lblNumeroCab.Text = "Numero"
        '
        '_txtNoteCab
        '
        Me._txtNoteCab.Location = New System.Drawing.Point(10, 65)
        Me._txtNoteCab.MaxLength = 250
        Me._txtNoteCab.Name = "_txtNoteCab"
        Me._txtNoteCab.Size = New System.Drawing.Size(333, 20)
        Me._txtNoteCab.TabIndex = 25
        '
        '_lblNoteCab
        '
        Me._lblNoteCab.Location = New System.Drawing.Point(7, 49)
        Me._lblNoteCab.Name = "_lblNoteCab"
        Me._lblNoteCab.Size = New System.Drawing.Size(99, 13)
        Me._lblNoteCab.TabIndex = 24
        Me._lblNoteCab.Text = "Note"
        '
        '_txtDescrizioneCab
        '
        Me._txtDescrizioneCab.Location = New System.Drawing.Point(10, 26)
        Me._txtDescrizioneCab.MaxLength = 250
        Me._txtDescrizioneCab.Name = "_txtDescrizioneCab"
        Me._txtDescrizioneCab.Size = New System.Drawing.Size(255, 20)
        Me._txtDescrizioneCab.TabIndex = 22
        '
        '_lblDescrizioneCab
        '
        Me._lblDescrizioneCab.Location = New System.Drawing.Point(7, 10)
        Me._lblDescrizioneCab.Name = "_lblDescrizioneCab"
        Me._lblDescrizioneCab.Size = New System.Drawing.Size(75, 13)
        Me._lblDescrizioneCab.TabIndex = 20
        Me._lblDescrizioneCab.Text = "Descrizione"
        '
        '_txtNumeroSit
        '
        Me._txtNumeroSit.Location = New System.Drawing.Point(271, 26)
        Me._txtNumeroSit.MaxLength = 250
        Me._txtNumeroSit.Name = "_txtNumeroSit"
        Me._txtNumeroSit.Size = New System.Drawing.Size(72, 20)
        Me._txtNumeroSit.TabIndex = 33
        '
        '_lblNumeroSit
        '
        Me._lblNumeroSit.Location = New System.Drawing.Point(268, 10)
        Me._lblNumeroSit.Name = "_lblNumeroSit"
        Me._lblNumeroSit.Size = New System.Drawing.Size(75, 13)
        Me._lblNumeroSit.TabIndex = 31
        Me._lblNumeroSit.Text = "Numero"
        '
        '_txtNoteSit
        '
        Me._txtNoteSit.Location = New System.Drawing.Point(10, 65)
        Me._txtNoteSit.MaxLength = 250
        Me._txtNoteSit.Name = "_txtNoteSit"
        Me._txtNoteSit.Size = New System.Drawing.Size(333, 20)
        Me._txtNoteSit.TabIndex = 35
        '
        '_lblNoteSit
        '
        Me._lblNoteSit.Location = New System.Drawing.Point(7, 49)
        Me._lblNoteSit.Name = "_lblNoteSit"
        Me._lblNoteSit.Size = New System.Drawing.Size(99, 13)
        Me._lblNoteSit.TabIndex = 34
        Me._lblNoteSit.Text = "Note"
        '
        '_txtDescrizioneSit
        '
        Me._txtDescrizioneSit.Location = New System.Drawing.Point(10, 26)
        Me._txtDescrizioneSit.MaxLength = 250
        Me._txtDescrizioneSit.Name = "_txtDescrizioneSit"
        Me._txtDescrizioneSit.Size = New System.Drawing.Size(255, 20)
        Me._txtDescrizioneSit.TabIndex = 32
        '
        '_lblDescrizioneSit
        '
        Me._lblDescrizioneSit.Location = New System.Drawing.Point(7, 10)
        Me._lblDescrizioneSit.Name = "_lblDescrizioneSit"
        Me._lblDescrizioneSit.Size = New System.Drawing.Size(75, 13)
        Me._lblDescrizioneSit.TabIndex = 30
        Me._lblDescrizioneSit.Text = "Descrizione"
        '
        'SpiaggiaOggetti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 173)
        Me.Controls.Add(Me._tabOggetti)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaOggetti"
        Me.Text = "SpiaggiaOggetti"
        Me._tabOggetti.ResumeLayout(False)
        Me._tbpOmbrelloni.ResumeLayout(False)
        Me._tbpOmbrelloni.PerformLayout()
        Me._tbpCabine.ResumeLayout(False)
        Me._tbpCabine.PerformLayout()
        Me._tbpSiti.ResumeLayout(False)
        Me._tbpSiti.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _tabOggetti As System.Windows.Forms.TabControl
    Friend WithEvents _tbpOmbrelloni As System.Windows.Forms.TabPage
    Friend WithEvents _txtNumeroOmb As System.Windows.Forms.TextBox
    Friend WithEvents _lblNumeroOmb As System.Windows.Forms.Label
    Friend WithEvents _txtNoteOmb As System.Windows.Forms.TextBox
    Friend WithEvents _lblNoteOmb As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizioneOmb As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneOmb As System.Windows.Forms.Label
    Friend WithEvents _tbpCabine As System.Windows.Forms.TabPage
    Friend WithEvents _tbpSiti As System.Windows.Forms.TabPage
    Friend WithEvents _txtNumeroCab As System.Windows.Forms.TextBox
    Friend WithEvents _lblNumeroCab As System.Windows.Forms.Label
    Friend WithEvents _txtNoteCab As System.Windows.Forms.TextBox
    Friend WithEvents _lblNoteCab As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizioneCab As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneCab As System.Windows.Forms.Label
    Friend WithEvents _txtNumeroSit As System.Windows.Forms.TextBox
    Friend WithEvents _lblNumeroSit As System.Windows.Forms.Label
    Friend WithEvents _txtNoteSit As System.Windows.Forms.TextBox
    Friend WithEvents _lblNoteSit As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizioneSit As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneSit As System.Windows.Forms.Label
End Class
