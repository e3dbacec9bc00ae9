<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A065_Agenzie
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
        Me._txtCodice = New System.Windows.Forms.TextBox()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._txtFrazioneAgenzia = New System.Windows.Forms.TextBox()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._lblFrazioneAgenzia = New System.Windows.Forms.Label()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._txtProvinciaAgenzia = New System.Windows.Forms.TextBox()
        Me._txtCapAgenzia = New System.Windows.Forms.TextBox()
        Me._lblCapAgenzia = New System.Windows.Forms.Label()
        Me._txtCabAgenzia = New System.Windows.Forms.TextBox()
        Me._lblCabAgenzia = New System.Windows.Forms.Label()
        Me._txtViaAgenzia = New System.Windows.Forms.TextBox()
        Me._lblViaAgenzia = New System.Windows.Forms.Label()
        Me._txtCittaAgenzia = New System.Windows.Forms.TextBox()
        Me._lblCittaAgenzia = New System.Windows.Forms.Label()
        Me._txtDenomAgenzia = New System.Windows.Forms.TextBox()
        Me._lblDenomAgenzia = New System.Windows.Forms.Label()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._lblProvinciaAgenzia = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_txtCodice
        '
        Me._txtCodice.Enabled = False
        Me._txtCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodice.Location = New System.Drawing.Point(14, 36)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(72, 20)
        Me._txtCodice.TabIndex = 42
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(170, 218)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 59
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_txtFrazioneAgenzia
        '
        Me._txtFrazioneAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtFrazioneAgenzia.Location = New System.Drawing.Point(270, 78)
        Me._txtFrazioneAgenzia.Name = "_txtFrazioneAgenzia"
        Me._txtFrazioneAgenzia.Size = New System.Drawing.Size(200, 20)
        Me._txtFrazioneAgenzia.TabIndex = 46
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(14, 218)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 57
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblFrazioneAgenzia
        '
        Me._lblFrazioneAgenzia.Location = New System.Drawing.Point(268, 61)
        Me._lblFrazioneAgenzia.Name = "_lblFrazioneAgenzia"
        Me._lblFrazioneAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblFrazioneAgenzia.TabIndex = 45
        Me._lblFrazioneAgenzia.Text = "Frazione"
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 218)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 58
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(398, 218)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 60
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_txtProvinciaAgenzia
        '
        Me._txtProvinciaAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtProvinciaAgenzia.Location = New System.Drawing.Point(120, 162)
        Me._txtProvinciaAgenzia.Name = "_txtProvinciaAgenzia"
        Me._txtProvinciaAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._txtProvinciaAgenzia.TabIndex = 54
        '
        '_txtCapAgenzia
        '
        Me._txtCapAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCapAgenzia.Location = New System.Drawing.Point(14, 162)
        Me._txtCapAgenzia.Name = "_txtCapAgenzia"
        Me._txtCapAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._txtCapAgenzia.TabIndex = 52
        '
        '_lblCapAgenzia
        '
        Me._lblCapAgenzia.Location = New System.Drawing.Point(12, 145)
        Me._lblCapAgenzia.Name = "_lblCapAgenzia"
        Me._lblCapAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblCapAgenzia.TabIndex = 51
        Me._lblCapAgenzia.Text = "Cap"
        '
        '_txtCabAgenzia
        '
        Me._txtCabAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCabAgenzia.Location = New System.Drawing.Point(226, 162)
        Me._txtCabAgenzia.Name = "_txtCabAgenzia"
        Me._txtCabAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._txtCabAgenzia.TabIndex = 56
        '
        '_lblCabAgenzia
        '
        Me._lblCabAgenzia.Location = New System.Drawing.Point(224, 145)
        Me._lblCabAgenzia.Name = "_lblCabAgenzia"
        Me._lblCabAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblCabAgenzia.TabIndex = 55
        Me._lblCabAgenzia.Text = "Cab"
        '
        '_txtViaAgenzia
        '
        Me._txtViaAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtViaAgenzia.Location = New System.Drawing.Point(14, 120)
        Me._txtViaAgenzia.Name = "_txtViaAgenzia"
        Me._txtViaAgenzia.Size = New System.Drawing.Size(250, 20)
        Me._txtViaAgenzia.TabIndex = 48
        '
        '_lblViaAgenzia
        '
        Me._lblViaAgenzia.Location = New System.Drawing.Point(12, 103)
        Me._lblViaAgenzia.Name = "_lblViaAgenzia"
        Me._lblViaAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblViaAgenzia.TabIndex = 47
        Me._lblViaAgenzia.Text = "Via"
        '
        '_txtCittaAgenzia
        '
        Me._txtCittaAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCittaAgenzia.Location = New System.Drawing.Point(270, 120)
        Me._txtCittaAgenzia.Name = "_txtCittaAgenzia"
        Me._txtCittaAgenzia.Size = New System.Drawing.Size(200, 20)
        Me._txtCittaAgenzia.TabIndex = 50
        '
        '_lblCittaAgenzia
        '
        Me._lblCittaAgenzia.Location = New System.Drawing.Point(268, 103)
        Me._lblCittaAgenzia.Name = "_lblCittaAgenzia"
        Me._lblCittaAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblCittaAgenzia.TabIndex = 49
        Me._lblCittaAgenzia.Text = "Città"
        '
        '_txtDenomAgenzia
        '
        Me._txtDenomAgenzia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenomAgenzia.Location = New System.Drawing.Point(14, 78)
        Me._txtDenomAgenzia.Name = "_txtDenomAgenzia"
        Me._txtDenomAgenzia.Size = New System.Drawing.Size(250, 20)
        Me._txtDenomAgenzia.TabIndex = 44
        '
        '_lblDenomAgenzia
        '
        Me._lblDenomAgenzia.Location = New System.Drawing.Point(12, 61)
        Me._lblDenomAgenzia.Name = "_lblDenomAgenzia"
        Me._lblDenomAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblDenomAgenzia.TabIndex = 43
        Me._lblDenomAgenzia.Text = "Denominazione"
        '
        '_lblCodice
        '
        Me._lblCodice.Location = New System.Drawing.Point(12, 19)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 41
        Me._lblCodice.Text = "Codice"
        '
        '_lblProvinciaAgenzia
        '
        Me._lblProvinciaAgenzia.Location = New System.Drawing.Point(118, 145)
        Me._lblProvinciaAgenzia.Name = "_lblProvinciaAgenzia"
        Me._lblProvinciaAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblProvinciaAgenzia.TabIndex = 53
        Me._lblProvinciaAgenzia.Text = "Provincia"
        '
        'A065_Agenzie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(483, 265)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._txtFrazioneAgenzia)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblFrazioneAgenzia)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtProvinciaAgenzia)
        Me.Controls.Add(Me._txtCapAgenzia)
        Me.Controls.Add(Me._lblCapAgenzia)
        Me.Controls.Add(Me._txtCabAgenzia)
        Me.Controls.Add(Me._lblCabAgenzia)
        Me.Controls.Add(Me._txtViaAgenzia)
        Me.Controls.Add(Me._lblViaAgenzia)
        Me.Controls.Add(Me._txtCittaAgenzia)
        Me.Controls.Add(Me._lblCittaAgenzia)
        Me.Controls.Add(Me._txtDenomAgenzia)
        Me.Controls.Add(Me._lblDenomAgenzia)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._lblProvinciaAgenzia)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _txtFrazioneAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblFrazioneAgenzia As System.Windows.Forms.Label
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _txtProvinciaAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _txtCapAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblCapAgenzia As System.Windows.Forms.Label
    Friend WithEvents _txtCabAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblCabAgenzia As System.Windows.Forms.Label
    Friend WithEvents _txtViaAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblViaAgenzia As System.Windows.Forms.Label
    Friend WithEvents _txtCittaAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblCittaAgenzia As System.Windows.Forms.Label
    Friend WithEvents _txtDenomAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenomAgenzia As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblProvinciaAgenzia As System.Windows.Forms.Label
End Class
