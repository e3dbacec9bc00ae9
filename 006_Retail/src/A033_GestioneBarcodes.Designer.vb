<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A033_GestioneBarcodes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gbGestBarcodes = New System.Windows.Forms.GroupBox
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._txtBarcode = New System.Windows.Forms.TextBox
        Me._lblBarcode = New System.Windows.Forms.Label
        Me._bnRicProdotto = New System.Windows.Forms.Button
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._gbProdotto = New System.Windows.Forms.GroupBox
        Me._rbConfezioni = New System.Windows.Forms.RadioButton
        Me._rbArticoli = New System.Windows.Forms.RadioButton
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicercaBarcode = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisci = New System.Windows.Forms.Button
        Me._gbGestBarcodes.SuspendLayout()
        Me._gbProdotto.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gbGestBarcodes
        '
        Me._gbGestBarcodes.Controls.Add(Me._txtDescrizione)
        Me._gbGestBarcodes.Controls.Add(Me._lblDescrizione)
        Me._gbGestBarcodes.Controls.Add(Me._txtBarcode)
        Me._gbGestBarcodes.Controls.Add(Me._lblBarcode)
        Me._gbGestBarcodes.Controls.Add(Me._bnRicProdotto)
        Me._gbGestBarcodes.Controls.Add(Me._txtDenominazione)
        Me._gbGestBarcodes.Controls.Add(Me._lblDenominazione)
        Me._gbGestBarcodes.Controls.Add(Me._txtCodice)
        Me._gbGestBarcodes.Controls.Add(Me._lblCodice)
        Me._gbGestBarcodes.ForeColor = System.Drawing.Color.White
        Me._gbGestBarcodes.Location = New System.Drawing.Point(12, 64)
        Me._gbGestBarcodes.Name = "_gbGestBarcodes"
        Me._gbGestBarcodes.Size = New System.Drawing.Size(510, 153)
        Me._gbGestBarcodes.TabIndex = 18
        Me._gbGestBarcodes.TabStop = False
        Me._gbGestBarcodes.Text = "Gestione barcodes "
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(150, 76)
        Me._txtDescrizione.Multiline = True
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(344, 60)
        Me._txtDescrizione.TabIndex = 12
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.Location = New System.Drawing.Point(148, 59)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(100, 20)
        Me._lblDescrizione.TabIndex = 11
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_txtBarcode
        '
        Me._txtBarcode.Location = New System.Drawing.Point(13, 76)
        Me._txtBarcode.Name = "_txtBarcode"
        Me._txtBarcode.Size = New System.Drawing.Size(130, 20)
        Me._txtBarcode.TabIndex = 10
        '
        '_lblBarcode
        '
        Me._lblBarcode.Location = New System.Drawing.Point(10, 59)
        Me._lblBarcode.Name = "_lblBarcode"
        Me._lblBarcode.Size = New System.Drawing.Size(100, 20)
        Me._lblBarcode.TabIndex = 9
        Me._lblBarcode.Text = "Barcodes"
        '
        '_bnRicProdotto
        '
        Me._bnRicProdotto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRicProdotto.ForeColor = System.Drawing.Color.White
        Me._bnRicProdotto.Location = New System.Drawing.Point(325, 32)
        Me._bnRicProdotto.Name = "_bnRicProdotto"
        Me._bnRicProdotto.Size = New System.Drawing.Size(43, 23)
        Me._bnRicProdotto.TabIndex = 8
        Me._bnRicProdotto.Text = "..."
        Me._bnRicProdotto.UseVisualStyleBackColor = False
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BackColor = System.Drawing.Color.White
        Me._txtDenominazione.Location = New System.Drawing.Point(118, 34)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.ReadOnly = True
        Me._txtDenominazione.Size = New System.Drawing.Size(200, 20)
        Me._txtDenominazione.TabIndex = 7
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.Location = New System.Drawing.Point(116, 17)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 6
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_txtCodice
        '
        Me._txtCodice.BackColor = System.Drawing.Color.White
        Me._txtCodice.Location = New System.Drawing.Point(12, 34)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.ReadOnly = True
        Me._txtCodice.Size = New System.Drawing.Size(100, 20)
        Me._txtCodice.TabIndex = 5
        '
        '_lblCodice
        '
        Me._lblCodice.Location = New System.Drawing.Point(10, 17)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 4
        Me._lblCodice.Text = "Codice"
        '
        '_gbProdotto
        '
        Me._gbProdotto.Controls.Add(Me._rbConfezioni)
        Me._gbProdotto.Controls.Add(Me._rbArticoli)
        Me._gbProdotto.ForeColor = System.Drawing.Color.White
        Me._gbProdotto.Location = New System.Drawing.Point(12, 15)
        Me._gbProdotto.Name = "_gbProdotto"
        Me._gbProdotto.Size = New System.Drawing.Size(510, 43)
        Me._gbProdotto.TabIndex = 17
        Me._gbProdotto.TabStop = False
        Me._gbProdotto.Text = "Tipologia prodotto "
        '
        '_rbConfezioni
        '
        Me._rbConfezioni.Location = New System.Drawing.Point(261, 17)
        Me._rbConfezioni.Name = "_rbConfezioni"
        Me._rbConfezioni.Size = New System.Drawing.Size(104, 20)
        Me._rbConfezioni.TabIndex = 2
        Me._rbConfezioni.TabStop = True
        Me._rbConfezioni.Text = "Confezioni"
        Me._rbConfezioni.UseVisualStyleBackColor = True
        '
        '_rbArticoli
        '
        Me._rbArticoli.Checked = True
        Me._rbArticoli.Location = New System.Drawing.Point(150, 17)
        Me._rbArticoli.Name = "_rbArticoli"
        Me._rbArticoli.Size = New System.Drawing.Size(104, 20)
        Me._rbArticoli.TabIndex = 1
        Me._rbArticoli.TabStop = True
        Me._rbArticoli.Text = "Articoli"
        Me._rbArticoli.UseVisualStyleBackColor = True
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(450, 240)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 22
        Me._bnAnnulla.Text = " Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicercaBarcode
        '
        Me._bnRicercaBarcode.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicercaBarcode.ForeColor = System.Drawing.Color.White
        Me._bnRicercaBarcode.Location = New System.Drawing.Point(171, 240)
        Me._bnRicercaBarcode.Name = "_bnRicercaBarcode"
        Me._bnRicercaBarcode.Size = New System.Drawing.Size(72, 32)
        Me._bnRicercaBarcode.TabIndex = 21
        Me._bnRicercaBarcode.Text = "Ricerca"
        Me._bnRicercaBarcode.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(91, 240)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 20
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(12, 240)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisci.TabIndex = 19
        Me._bnInserisci.Text = "Inserisce"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        'A033_GestioneBarcodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(534, 285)
        Me.Controls.Add(Me._gbGestBarcodes)
        Me.Controls.Add(Me._gbProdotto)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicercaBarcode)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisci)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A033_GestioneBarcodes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbGestBarcodes.ResumeLayout(False)
        Me._gbGestBarcodes.PerformLayout()
        Me._gbProdotto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gbGestBarcodes As System.Windows.Forms.GroupBox
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents _lblBarcode As System.Windows.Forms.Label
    Friend WithEvents _bnRicProdotto As System.Windows.Forms.Button
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _gbProdotto As System.Windows.Forms.GroupBox
    Friend WithEvents _rbConfezioni As System.Windows.Forms.RadioButton
    Friend WithEvents _rbArticoli As System.Windows.Forms.RadioButton
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicercaBarcode As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
End Class
