<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A063_Turni
    Inherits System.Windows.Forms.Form

#Region "Dispose"
    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region
#Region "Controlli Dichiarati"
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents _chkPredefinito As System.Windows.Forms.CheckBox
    Friend WithEvents _txtorafine As System.Windows.Forms.TextBox
    Friend WithEvents _txtorainizio As System.Windows.Forms.TextBox
    Friend WithEvents _lblfineOraValidita As System.Windows.Forms.Label
    Friend WithEvents _lblinizioOraValidita As System.Windows.Forms.Label
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
#End Region

#Region "Generals"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._chkPredefinito = New System.Windows.Forms.CheckBox
        Me._txtorafine = New System.Windows.Forms.TextBox
        Me._txtorainizio = New System.Windows.Forms.TextBox
        Me._lblfineOraValidita = New System.Windows.Forms.Label
        Me._lblinizioOraValidita = New System.Windows.Forms.Label
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_chkPredefinito
        '
        Me._chkPredefinito.Location = New System.Drawing.Point(293, 110)
        Me._chkPredefinito.Name = "_chkPredefinito"
        Me._chkPredefinito.Size = New System.Drawing.Size(100, 20)
        Me._chkPredefinito.TabIndex = 28
        Me._chkPredefinito.Text = "Predefinito"
        Me._chkPredefinito.UseVisualStyleBackColor = True
        '
        '_txtorafine
        '
        Me._txtorafine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtorafine.Location = New System.Drawing.Point(152, 110)
        Me._txtorafine.Name = "_txtorafine"
        Me._txtorafine.Size = New System.Drawing.Size(100, 20)
        Me._txtorafine.TabIndex = 23
        '
        '_txtorainizio
        '
        Me._txtorainizio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtorainizio.Location = New System.Drawing.Point(14, 110)
        Me._txtorainizio.Name = "_txtorainizio"
        Me._txtorainizio.Size = New System.Drawing.Size(100, 20)
        Me._txtorainizio.TabIndex = 21
        '
        '_lblfineOraValidita
        '
        Me._lblfineOraValidita.ForeColor = System.Drawing.Color.White
        Me._lblfineOraValidita.Location = New System.Drawing.Point(150, 93)
        Me._lblfineOraValidita.Name = "_lblfineOraValidita"
        Me._lblfineOraValidita.Size = New System.Drawing.Size(100, 20)
        Me._lblfineOraValidita.TabIndex = 22
        Me._lblfineOraValidita.Text = "Ora Fine Validità"
        '
        '_lblinizioOraValidita
        '
        Me._lblinizioOraValidita.ForeColor = System.Drawing.Color.White
        Me._lblinizioOraValidita.Location = New System.Drawing.Point(12, 93)
        Me._lblinizioOraValidita.Name = "_lblinizioOraValidita"
        Me._lblinizioOraValidita.Size = New System.Drawing.Size(100, 20)
        Me._lblinizioOraValidita.TabIndex = 20
        Me._lblinizioOraValidita.Text = "Ora Inizio Validità"
        '
        '_txtCodice
        '
        Me._txtCodice.Enabled = False
        Me._txtCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodice.Location = New System.Drawing.Point(14, 26)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(100, 20)
        Me._txtCodice.TabIndex = 17
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(14, 68)
        Me._txtDenominazione.MaxLength = 200
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(500, 20)
        Me._txtDenominazione.TabIndex = 19
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 9)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 16
        Me._lblCodice.Text = "Codice"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(12, 51)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 23)
        Me._lblDenominazione.TabIndex = 18
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(442, 165)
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
        Me._bnRicerca.Location = New System.Drawing.Point(170, 165)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 26
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 165)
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
        Me._bnInserisce.Location = New System.Drawing.Point(14, 165)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 24
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        'A063_Turni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(530, 210)
        Me.Controls.Add(Me._chkPredefinito)
        Me.Controls.Add(Me._txtorafine)
        Me.Controls.Add(Me._txtorainizio)
        Me.Controls.Add(Me._lblfineOraValidita)
        Me.Controls.Add(Me._lblinizioOraValidita)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._lblDenominazione)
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
#End Region

End Class
