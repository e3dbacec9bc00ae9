<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A181_MapTouch_GestioneGruppo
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
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._lblGruppoNumero = New System.Windows.Forms.Label
        Me._lblPredefinito = New System.Windows.Forms.Label
        Me._chkPredefinito = New System.Windows.Forms.CheckBox
        Me._bnSposta = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(325, 102)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 6
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 102)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 5
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 102)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 4
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDescrizione.Location = New System.Drawing.Point(13, 48)
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(264, 20)
        Me._txtDescrizione.TabIndex = 1
        '
        '_lblGruppoNumero
        '
        Me._lblGruppoNumero.ForeColor = System.Drawing.Color.White
        Me._lblGruppoNumero.Location = New System.Drawing.Point(10, 25)
        Me._lblGruppoNumero.Name = "_lblGruppoNumero"
        Me._lblGruppoNumero.Size = New System.Drawing.Size(267, 20)
        Me._lblGruppoNumero.TabIndex = 0
        Me._lblGruppoNumero.Text = "MAPPA 1"
        '
        '_lblPredefinito
        '
        Me._lblPredefinito.ForeColor = System.Drawing.Color.White
        Me._lblPredefinito.Location = New System.Drawing.Point(306, 21)
        Me._lblPredefinito.Name = "_lblPredefinito"
        Me._lblPredefinito.Size = New System.Drawing.Size(91, 20)
        Me._lblPredefinito.TabIndex = 2
        Me._lblPredefinito.Text = "PREDEFINITO"
        Me._lblPredefinito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_chkPredefinito
        '
        Me._chkPredefinito.Location = New System.Drawing.Point(349, 51)
        Me._chkPredefinito.Name = "_chkPredefinito"
        Me._chkPredefinito.Size = New System.Drawing.Size(15, 14)
        Me._chkPredefinito.TabIndex = 3
        Me._chkPredefinito.UseVisualStyleBackColor = True
        '
        '_bnSposta
        '
        Me._bnSposta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSposta.ForeColor = System.Drawing.Color.White
        Me._bnSposta.Location = New System.Drawing.Point(111, 102)
        Me._bnSposta.Name = "_bnSposta"
        Me._bnSposta.Size = New System.Drawing.Size(187, 32)
        Me._bnSposta.TabIndex = 7
        Me._bnSposta.Text = "Sposta Gruppo Visualizzato"
        Me._bnSposta.UseVisualStyleBackColor = False
        '
        'A181_MapTouch_GestioneGruppo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(409, 146)
        Me.Controls.Add(Me._bnSposta)
        Me.Controls.Add(Me._chkPredefinito)
        Me.Controls.Add(Me._lblPredefinito)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._lblGruppoNumero)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A181_MapTouch_GestioneGruppo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lblGruppoNumero As System.Windows.Forms.Label
    Friend WithEvents _lblPredefinito As System.Windows.Forms.Label
    Friend WithEvents _chkPredefinito As System.Windows.Forms.CheckBox
    Friend WithEvents _bnSposta As System.Windows.Forms.Button
End Class
