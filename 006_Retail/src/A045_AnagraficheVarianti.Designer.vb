<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A045_AnagraficheVarianti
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
        Me._bnEsci = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._grbVarianti = New System.Windows.Forms.GroupBox
        Me._lsbVarianti = New System.Windows.Forms.ListBox
        Me._lblPrezzoNegativo = New System.Windows.Forms.Label
        Me._lblPrezzoPositivo = New System.Windows.Forms.Label
        Me._txtPrezzoNegativo = New System.Windows.Forms.TextBox
        Me._txtdenominazioneVariante = New System.Windows.Forms.TextBox
        Me._txtPrezzoPositivo = New System.Windows.Forms.TextBox
        Me._lblDenominazioneVariante = New System.Windows.Forms.Label
        Me._grbArticoli = New System.Windows.Forms.GroupBox
        Me._lbl_Associati = New System.Windows.Forms.Label
        Me._lbl_Tutti = New System.Windows.Forms.Label
        Me._lsbAssociati = New System.Windows.Forms.ListBox
        Me._lsbArticoli = New System.Windows.Forms.ListBox
        Me._lblCodArticolo = New System.Windows.Forms.Label
        Me._txtDenominazioneArticolo = New System.Windows.Forms.TextBox
        Me._txtCodArticolo = New System.Windows.Forms.TextBox
        Me._lblDenominazioneArticolo = New System.Windows.Forms.Label
        Me._lbl_categoria = New System.Windows.Forms.Label
        Me._cmb_categorie = New System.Windows.Forms.ComboBox
        Me._bnAssocia = New System.Windows.Forms.Button
        Me._bnDisassocia = New System.Windows.Forms.Button
        Me._rbtuttiGliArticoli = New System.Windows.Forms.RadioButton
        Me._rbNessunoArticoli = New System.Windows.Forms.RadioButton
        Me._gbFunzioni = New System.Windows.Forms.GroupBox
        Me._bn_copia = New System.Windows.Forms.Button
        Me._bnRipulisci = New System.Windows.Forms.Button
        Me._grbVarianti.SuspendLayout()
        Me._grbArticoli.SuspendLayout()
        Me._gbFunzioni.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(45, 399)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(85, 32)
        Me._bnEsci.TabIndex = 44
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(207, 307)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 42
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(14, 307)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 41
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_grbVarianti
        '
        Me._grbVarianti.Controls.Add(Me._lsbVarianti)
        Me._grbVarianti.Controls.Add(Me._lblPrezzoNegativo)
        Me._grbVarianti.Controls.Add(Me._lblPrezzoPositivo)
        Me._grbVarianti.Controls.Add(Me._txtPrezzoNegativo)
        Me._grbVarianti.Controls.Add(Me._bnElimina)
        Me._grbVarianti.Controls.Add(Me._txtdenominazioneVariante)
        Me._grbVarianti.Controls.Add(Me._bnInserisce)
        Me._grbVarianti.Controls.Add(Me._txtPrezzoPositivo)
        Me._grbVarianti.Controls.Add(Me._lblDenominazioneVariante)
        Me._grbVarianti.ForeColor = System.Drawing.Color.White
        Me._grbVarianti.Location = New System.Drawing.Point(7, 0)
        Me._grbVarianti.Name = "_grbVarianti"
        Me._grbVarianti.Size = New System.Drawing.Size(295, 444)
        Me._grbVarianti.TabIndex = 45
        Me._grbVarianti.TabStop = False
        Me._grbVarianti.Text = "Varianti :"
        '
        '_lsbVarianti
        '
        Me._lsbVarianti.FormattingEnabled = True
        Me._lsbVarianti.Location = New System.Drawing.Point(14, 32)
        Me._lsbVarianti.Name = "_lsbVarianti"
        Me._lsbVarianti.Size = New System.Drawing.Size(265, 264)
        Me._lsbVarianti.TabIndex = 243
        '
        '_lblPrezzoNegativo
        '
        Me._lblPrezzoNegativo.AutoSize = True
        Me._lblPrezzoNegativo.Location = New System.Drawing.Point(158, 395)
        Me._lblPrezzoNegativo.Name = "_lblPrezzoNegativo"
        Me._lblPrezzoNegativo.Size = New System.Drawing.Size(85, 13)
        Me._lblPrezzoNegativo.TabIndex = 204
        Me._lblPrezzoNegativo.Text = "Prezzo Negativo"
        '
        '_lblPrezzoPositivo
        '
        Me._lblPrezzoPositivo.AutoSize = True
        Me._lblPrezzoPositivo.Location = New System.Drawing.Point(11, 395)
        Me._lblPrezzoPositivo.Name = "_lblPrezzoPositivo"
        Me._lblPrezzoPositivo.Size = New System.Drawing.Size(79, 13)
        Me._lblPrezzoPositivo.TabIndex = 203
        Me._lblPrezzoPositivo.Text = "Prezzo Positivo"
        '
        '_txtPrezzoNegativo
        '
        Me._txtPrezzoNegativo.Location = New System.Drawing.Point(161, 411)
        Me._txtPrezzoNegativo.Name = "_txtPrezzoNegativo"
        Me._txtPrezzoNegativo.Size = New System.Drawing.Size(121, 20)
        Me._txtPrezzoNegativo.TabIndex = 202
        '
        '_txtdenominazioneVariante
        '
        Me._txtdenominazioneVariante.Location = New System.Drawing.Point(14, 372)
        Me._txtdenominazioneVariante.Name = "_txtdenominazioneVariante"
        Me._txtdenominazioneVariante.Size = New System.Drawing.Size(268, 20)
        Me._txtdenominazioneVariante.TabIndex = 200
        '
        '_txtPrezzoPositivo
        '
        Me._txtPrezzoPositivo.Location = New System.Drawing.Point(14, 411)
        Me._txtPrezzoPositivo.Name = "_txtPrezzoPositivo"
        Me._txtPrezzoPositivo.Size = New System.Drawing.Size(121, 20)
        Me._txtPrezzoPositivo.TabIndex = 201
        '
        '_lblDenominazioneVariante
        '
        Me._lblDenominazioneVariante.AutoSize = True
        Me._lblDenominazioneVariante.Location = New System.Drawing.Point(11, 356)
        Me._lblDenominazioneVariante.Name = "_lblDenominazioneVariante"
        Me._lblDenominazioneVariante.Size = New System.Drawing.Size(80, 13)
        Me._lblDenominazioneVariante.TabIndex = 10
        Me._lblDenominazioneVariante.Text = "Denominazione"
        '
        '_grbArticoli
        '
        Me._grbArticoli.Controls.Add(Me._lbl_Associati)
        Me._grbArticoli.Controls.Add(Me._lbl_Tutti)
        Me._grbArticoli.Controls.Add(Me._lsbAssociati)
        Me._grbArticoli.Controls.Add(Me._lsbArticoli)
        Me._grbArticoli.Controls.Add(Me._lblCodArticolo)
        Me._grbArticoli.Controls.Add(Me._txtDenominazioneArticolo)
        Me._grbArticoli.Controls.Add(Me._txtCodArticolo)
        Me._grbArticoli.Controls.Add(Me._lblDenominazioneArticolo)
        Me._grbArticoli.ForeColor = System.Drawing.Color.White
        Me._grbArticoli.Location = New System.Drawing.Point(487, 0)
        Me._grbArticoli.Name = "_grbArticoli"
        Me._grbArticoli.Size = New System.Drawing.Size(299, 444)
        Me._grbArticoli.TabIndex = 203
        Me._grbArticoli.TabStop = False
        Me._grbArticoli.Text = "Articoli :"
        '
        '_lbl_Associati
        '
        Me._lbl_Associati.AutoSize = True
        Me._lbl_Associati.Location = New System.Drawing.Point(15, 17)
        Me._lbl_Associati.Name = "_lbl_Associati"
        Me._lbl_Associati.Size = New System.Drawing.Size(49, 13)
        Me._lbl_Associati.TabIndex = 245
        Me._lbl_Associati.Text = "Associati"
        '
        '_lbl_Tutti
        '
        Me._lbl_Tutti.AutoSize = True
        Me._lbl_Tutti.Location = New System.Drawing.Point(13, 171)
        Me._lbl_Tutti.Name = "_lbl_Tutti"
        Me._lbl_Tutti.Size = New System.Drawing.Size(28, 13)
        Me._lbl_Tutti.TabIndex = 244
        Me._lbl_Tutti.Text = "Tutti"
        '
        '_lsbAssociati
        '
        Me._lsbAssociati.FormattingEnabled = True
        Me._lsbAssociati.Location = New System.Drawing.Point(16, 32)
        Me._lsbAssociati.Name = "_lsbAssociati"
        Me._lsbAssociati.Size = New System.Drawing.Size(268, 134)
        Me._lsbAssociati.TabIndex = 205
        '
        '_lsbArticoli
        '
        Me._lsbArticoli.FormattingEnabled = True
        Me._lsbArticoli.Location = New System.Drawing.Point(16, 187)
        Me._lsbArticoli.Name = "_lsbArticoli"
        Me._lsbArticoli.Size = New System.Drawing.Size(268, 160)
        Me._lsbArticoli.TabIndex = 204
        '
        '_lblCodArticolo
        '
        Me._lblCodArticolo.AutoSize = True
        Me._lblCodArticolo.Location = New System.Drawing.Point(13, 357)
        Me._lblCodArticolo.Name = "_lblCodArticolo"
        Me._lblCodArticolo.Size = New System.Drawing.Size(78, 13)
        Me._lblCodArticolo.TabIndex = 203
        Me._lblCodArticolo.Text = "Codice Articolo"
        '
        '_txtDenominazioneArticolo
        '
        Me._txtDenominazioneArticolo.Location = New System.Drawing.Point(16, 412)
        Me._txtDenominazioneArticolo.Name = "_txtDenominazioneArticolo"
        Me._txtDenominazioneArticolo.Size = New System.Drawing.Size(268, 20)
        Me._txtDenominazioneArticolo.TabIndex = 200
        '
        '_txtCodArticolo
        '
        Me._txtCodArticolo.Location = New System.Drawing.Point(16, 373)
        Me._txtCodArticolo.Name = "_txtCodArticolo"
        Me._txtCodArticolo.Size = New System.Drawing.Size(77, 20)
        Me._txtCodArticolo.TabIndex = 201
        '
        '_lblDenominazioneArticolo
        '
        Me._lblDenominazioneArticolo.AutoSize = True
        Me._lblDenominazioneArticolo.Location = New System.Drawing.Point(13, 396)
        Me._lblDenominazioneArticolo.Name = "_lblDenominazioneArticolo"
        Me._lblDenominazioneArticolo.Size = New System.Drawing.Size(80, 13)
        Me._lblDenominazioneArticolo.TabIndex = 10
        Me._lblDenominazioneArticolo.Text = "Denominazione"
        '
        '_lbl_categoria
        '
        Me._lbl_categoria.AutoSize = True
        Me._lbl_categoria.Location = New System.Drawing.Point(5, 173)
        Me._lbl_categoria.Name = "_lbl_categoria"
        Me._lbl_categoria.Size = New System.Drawing.Size(52, 13)
        Me._lbl_categoria.TabIndex = 251
        Me._lbl_categoria.Text = "Categoria"
        '
        '_cmb_categorie
        '
        Me._cmb_categorie.FormattingEnabled = True
        Me._cmb_categorie.Location = New System.Drawing.Point(8, 190)
        Me._cmb_categorie.Name = "_cmb_categorie"
        Me._cmb_categorie.Size = New System.Drawing.Size(155, 21)
        Me._cmb_categorie.TabIndex = 250
        '
        '_bnAssocia
        '
        Me._bnAssocia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAssocia.ForeColor = System.Drawing.Color.White
        Me._bnAssocia.Location = New System.Drawing.Point(45, 28)
        Me._bnAssocia.Name = "_bnAssocia"
        Me._bnAssocia.Size = New System.Drawing.Size(85, 32)
        Me._bnAssocia.TabIndex = 244
        Me._bnAssocia.Text = "ASSOCIA"
        Me._bnAssocia.UseVisualStyleBackColor = False
        '
        '_bnDisassocia
        '
        Me._bnDisassocia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnDisassocia.ForeColor = System.Drawing.Color.White
        Me._bnDisassocia.Location = New System.Drawing.Point(45, 99)
        Me._bnDisassocia.Name = "_bnDisassocia"
        Me._bnDisassocia.Size = New System.Drawing.Size(85, 32)
        Me._bnDisassocia.TabIndex = 245
        Me._bnDisassocia.Text = "DISASSOCIA"
        Me._bnDisassocia.UseVisualStyleBackColor = False
        '
        '_rbtuttiGliArticoli
        '
        Me._rbtuttiGliArticoli.AutoSize = True
        Me._rbtuttiGliArticoli.Location = New System.Drawing.Point(31, 66)
        Me._rbtuttiGliArticoli.Name = "_rbtuttiGliArticoli"
        Me._rbtuttiGliArticoli.Size = New System.Drawing.Size(101, 17)
        Me._rbtuttiGliArticoli.TabIndex = 246
        Me._rbtuttiGliArticoli.TabStop = True
        Me._rbtuttiGliArticoli.Text = "A tutti gli articoli "
        Me._rbtuttiGliArticoli.UseVisualStyleBackColor = True
        '
        '_rbNessunoArticoli
        '
        Me._rbNessunoArticoli.AutoSize = True
        Me._rbNessunoArticoli.Location = New System.Drawing.Point(31, 137)
        Me._rbNessunoArticoli.Name = "_rbNessunoArticoli"
        Me._rbNessunoArticoli.Size = New System.Drawing.Size(108, 17)
        Me._rbNessunoArticoli.TabIndex = 247
        Me._rbNessunoArticoli.TabStop = True
        Me._rbNessunoArticoli.Text = "Da tutti gli articoli "
        Me._rbNessunoArticoli.UseVisualStyleBackColor = True
        '
        '_gbFunzioni
        '
        Me._gbFunzioni.Controls.Add(Me._bn_copia)
        Me._gbFunzioni.Controls.Add(Me._lbl_categoria)
        Me._gbFunzioni.Controls.Add(Me._bnRipulisci)
        Me._gbFunzioni.Controls.Add(Me._cmb_categorie)
        Me._gbFunzioni.Controls.Add(Me._bnEsci)
        Me._gbFunzioni.Controls.Add(Me._rbNessunoArticoli)
        Me._gbFunzioni.Controls.Add(Me._bnAssocia)
        Me._gbFunzioni.Controls.Add(Me._rbtuttiGliArticoli)
        Me._gbFunzioni.Controls.Add(Me._bnDisassocia)
        Me._gbFunzioni.Location = New System.Drawing.Point(308, 0)
        Me._gbFunzioni.Name = "_gbFunzioni"
        Me._gbFunzioni.Size = New System.Drawing.Size(173, 444)
        Me._gbFunzioni.TabIndex = 248
        Me._gbFunzioni.TabStop = False
        '
        '_bn_copia
        '
        Me._bn_copia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_copia.ForeColor = System.Drawing.Color.White
        Me._bn_copia.Location = New System.Drawing.Point(45, 252)
        Me._bn_copia.Name = "_bn_copia"
        Me._bn_copia.Size = New System.Drawing.Size(85, 44)
        Me._bn_copia.TabIndex = 252
        Me._bn_copia.Text = "COPIA VARIANTI"
        Me._bn_copia.UseVisualStyleBackColor = False
        '
        '_bnRipulisci
        '
        Me._bnRipulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRipulisci.ForeColor = System.Drawing.Color.White
        Me._bnRipulisci.Location = New System.Drawing.Point(45, 359)
        Me._bnRipulisci.Name = "_bnRipulisci"
        Me._bnRipulisci.Size = New System.Drawing.Size(85, 32)
        Me._bnRipulisci.TabIndex = 248
        Me._bnRipulisci.Text = "RIPULISCI"
        Me._bnRipulisci.UseVisualStyleBackColor = False
        '
        'A045_AnagraficheVarianti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(798, 454)
        Me.Controls.Add(Me._gbFunzioni)
        Me.Controls.Add(Me._grbArticoli)
        Me.Controls.Add(Me._grbVarianti)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A045_AnagraficheVarianti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbVarianti.ResumeLayout(False)
        Me._grbVarianti.PerformLayout()
        Me._grbArticoli.ResumeLayout(False)
        Me._grbArticoli.PerformLayout()
        Me._gbFunzioni.ResumeLayout(False)
        Me._gbFunzioni.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _grbVarianti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtdenominazioneVariante As System.Windows.Forms.TextBox
    Friend WithEvents _txtPrezzoPositivo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneVariante As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoNegativo As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoNegativo As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzoPositivo As System.Windows.Forms.Label
    Friend WithEvents _grbArticoli As System.Windows.Forms.GroupBox
    Friend WithEvents _lblCodArticolo As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneArticolo As System.Windows.Forms.Label
    Friend WithEvents _lsbVarianti As System.Windows.Forms.ListBox
    Friend WithEvents _bnAssocia As System.Windows.Forms.Button
    Friend WithEvents _bnDisassocia As System.Windows.Forms.Button
    Friend WithEvents _rbtuttiGliArticoli As System.Windows.Forms.RadioButton
    Friend WithEvents _rbNessunoArticoli As System.Windows.Forms.RadioButton
    Friend WithEvents _gbFunzioni As System.Windows.Forms.GroupBox
    Friend WithEvents _lsbArticoli As System.Windows.Forms.ListBox
    Friend WithEvents _lsbAssociati As System.Windows.Forms.ListBox
    Friend WithEvents _bnRipulisci As System.Windows.Forms.Button
    Friend WithEvents _lbl_Associati As System.Windows.Forms.Label
    Friend WithEvents _lbl_Tutti As System.Windows.Forms.Label
    Friend WithEvents _lbl_categoria As System.Windows.Forms.Label
    Friend WithEvents _cmb_categorie As System.Windows.Forms.ComboBox
    Friend WithEvents _bn_copia As System.Windows.Forms.Button
End Class
