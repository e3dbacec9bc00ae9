<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaConvenzioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._txtNote = New System.Windows.Forms.TextBox
        Me._lblNote = New System.Windows.Forms.Label
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._txtAliqMaggiorazione = New System.Windows.Forms.TextBox
        Me._txtAliqSconto = New System.Windows.Forms.TextBox
        Me._lblAliqMaggiorazione = New System.Windows.Forms.Label
        Me._lblAliqSconto = New System.Windows.Forms.Label
        Me._txtMaggiorazione = New System.Windows.Forms.TextBox
        Me._txtSconto = New System.Windows.Forms.TextBox
        Me._lblMaggiorazione = New System.Windows.Forms.Label
        Me._lblSconto = New System.Windows.Forms.Label
        Me._txtAllInclusive = New System.Windows.Forms.TextBox
        Me._lblAllInclusive = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.Window
        Me._bnRicerca.Enabled = False
        Me._bnRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicerca.Location = New System.Drawing.Point(157, 139)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 54
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(7, 139)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 50
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.Window
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnElimina.Location = New System.Drawing.Point(82, 139)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 52
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(308, 139)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 58
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_txtNote
        '
        Me._txtNote.Location = New System.Drawing.Point(7, 64)
        Me._txtNote.MaxLength = 250
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(373, 20)
        Me._txtNote.TabIndex = 16
        '
        '_lblNote
        '
        Me._lblNote.Location = New System.Drawing.Point(4, 48)
        Me._lblNote.Name = "_lblNote"
        Me._lblNote.Size = New System.Drawing.Size(99, 13)
        Me._lblNote.TabIndex = 14
        Me._lblNote.Text = "Note"
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(7, 25)
        Me._txtDescrizione.MaxLength = 250
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(373, 20)
        Me._txtDescrizione.TabIndex = 12
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.Location = New System.Drawing.Point(4, 9)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(75, 13)
        Me._lblDescrizione.TabIndex = 10
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_txtAliqMaggiorazione
        '
        Me._txtAliqMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqMaggiorazione.Location = New System.Drawing.Point(234, 104)
        Me._txtAliqMaggiorazione.Name = "_txtAliqMaggiorazione"
        Me._txtAliqMaggiorazione.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqMaggiorazione.TabIndex = 32
        '
        '_txtAliqSconto
        '
        Me._txtAliqSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqSconto.Location = New System.Drawing.Point(158, 104)
        Me._txtAliqSconto.Name = "_txtAliqSconto"
        Me._txtAliqSconto.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqSconto.TabIndex = 28
        '
        '_lblAliqMaggiorazione
        '
        Me._lblAliqMaggiorazione.AutoSize = True
        Me._lblAliqMaggiorazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAliqMaggiorazione.Location = New System.Drawing.Point(232, 87)
        Me._lblAliqMaggiorazione.Name = "_lblAliqMaggiorazione"
        Me._lblAliqMaggiorazione.Size = New System.Drawing.Size(54, 13)
        Me._lblAliqMaggiorazione.TabIndex = 30
        Me._lblAliqMaggiorazione.Text = "Aliq Magg"
        '
        '_lblAliqSconto
        '
        Me._lblAliqSconto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAliqSconto.Location = New System.Drawing.Point(156, 87)
        Me._lblAliqSconto.Name = "_lblAliqSconto"
        Me._lblAliqSconto.Size = New System.Drawing.Size(62, 23)
        Me._lblAliqSconto.TabIndex = 26
        Me._lblAliqSconto.Text = "Aliq sconto"
        '
        '_txtMaggiorazione
        '
        Me._txtMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMaggiorazione.Location = New System.Drawing.Point(82, 104)
        Me._txtMaggiorazione.Name = "_txtMaggiorazione"
        Me._txtMaggiorazione.Size = New System.Drawing.Size(70, 20)
        Me._txtMaggiorazione.TabIndex = 24
        '
        '_txtSconto
        '
        Me._txtSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSconto.Location = New System.Drawing.Point(6, 104)
        Me._txtSconto.Name = "_txtSconto"
        Me._txtSconto.Size = New System.Drawing.Size(70, 20)
        Me._txtSconto.TabIndex = 20
        '
        '_lblMaggiorazione
        '
        Me._lblMaggiorazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblMaggiorazione.Location = New System.Drawing.Point(80, 87)
        Me._lblMaggiorazione.Name = "_lblMaggiorazione"
        Me._lblMaggiorazione.Size = New System.Drawing.Size(100, 20)
        Me._lblMaggiorazione.TabIndex = 22
        Me._lblMaggiorazione.Text = "Magg"
        '
        '_lblSconto
        '
        Me._lblSconto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSconto.Location = New System.Drawing.Point(4, 87)
        Me._lblSconto.Name = "_lblSconto"
        Me._lblSconto.Size = New System.Drawing.Size(100, 20)
        Me._lblSconto.TabIndex = 18
        Me._lblSconto.Text = "Sconto"
        '
        '_txtAllInclusive
        '
        Me._txtAllInclusive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAllInclusive.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAllInclusive.Location = New System.Drawing.Point(310, 104)
        Me._txtAllInclusive.Name = "_txtAllInclusive"
        Me._txtAllInclusive.Size = New System.Drawing.Size(70, 20)
        Me._txtAllInclusive.TabIndex = 36
        '
        '_lblAllInclusive
        '
        Me._lblAllInclusive.AutoSize = True
        Me._lblAllInclusive.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAllInclusive.Location = New System.Drawing.Point(308, 87)
        Me._lblAllInclusive.Name = "_lblAllInclusive"
        Me._lblAllInclusive.Size = New System.Drawing.Size(63, 13)
        Me._lblAllInclusive.TabIndex = 34
        Me._lblAllInclusive.Text = "All Inclusive"
        '
        'SpiaggiaConvenzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 178)
        Me.Controls.Add(Me._txtAllInclusive)
        Me.Controls.Add(Me._lblAllInclusive)
        Me.Controls.Add(Me._txtAliqMaggiorazione)
        Me.Controls.Add(Me._txtAliqSconto)
        Me.Controls.Add(Me._lblAliqMaggiorazione)
        Me.Controls.Add(Me._lblAliqSconto)
        Me.Controls.Add(Me._txtMaggiorazione)
        Me.Controls.Add(Me._txtSconto)
        Me.Controls.Add(Me._lblMaggiorazione)
        Me.Controls.Add(Me._lblSconto)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me._lblNote)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._lblDescrizione)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaConvenzioni"
        Me.Text = "Spiaggia Convenzioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents _lblNote As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _txtAliqMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqSconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _lblAliqSconto As System.Windows.Forms.Label
    Friend WithEvents _txtMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtSconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _lblSconto As System.Windows.Forms.Label
    Friend WithEvents _txtAllInclusive As System.Windows.Forms.TextBox
    Friend WithEvents _lblAllInclusive As System.Windows.Forms.Label
End Class
