<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A034_Marche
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
        Me._txtCodMarca = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtCodMarca
        '
        Me._txtCodMarca.Enabled = False
        Me._txtCodMarca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodMarca.Location = New System.Drawing.Point(14, 29)
        Me._txtCodMarca.Name = "_txtCodMarca"
        Me._txtCodMarca.Size = New System.Drawing.Size(72, 20)
        Me._txtCodMarca.TabIndex = 10
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(342, 127)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 16
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(14, 71)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(400, 20)
        Me._txtDenominazione.TabIndex = 12
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 12)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 9
        Me._lblCodice.Text = "Codice"
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(170, 127)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 15
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 127)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 14
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(14, 127)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 13
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(12, 54)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 11
        Me._lblDenominazione.Text = "Denominazione"
        '
        'A034_Marche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(428, 173)
        Me.Controls.Add(Me._txtCodMarca)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblDenominazione)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodMarca As System.Windows.Forms.TextBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
End Class
