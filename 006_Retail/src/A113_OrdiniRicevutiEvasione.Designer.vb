<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A113_OrdiniRicevutiEvasione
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._txtAMagazzino = New System.Windows.Forms.TextBox
        Me._lblAMagazzino = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnOk = New System.Windows.Forms.Button
        Me._txtInEvasione = New System.Windows.Forms.TextBox
        Me._lblInEvasione = New System.Windows.Forms.Label
        Me._txtRimanenza = New System.Windows.Forms.TextBox
        Me._lblRimanenza = New System.Windows.Forms.Label
        Me._txtArticolo = New System.Windows.Forms.TextBox
        Me._lblArticolo = New System.Windows.Forms.Label
        Me._txtOrdine = New System.Windows.Forms.TextBox
        Me._lblOrdine = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtAMagazzino
        '
        Me._txtAMagazzino.Location = New System.Drawing.Point(176, 85)
        Me._txtAMagazzino.Name = "_txtAMagazzino"
        Me._txtAMagazzino.ReadOnly = True
        Me._txtAMagazzino.Size = New System.Drawing.Size(45, 20)
        Me._txtAMagazzino.TabIndex = 18
        '
        '_lblAMagazzino
        '
        Me._lblAMagazzino.AutoSize = True
        Me._lblAMagazzino.Location = New System.Drawing.Point(165, 68)
        Me._lblAMagazzino.Name = "_lblAMagazzino"
        Me._lblAMagazzino.Size = New System.Drawing.Size(67, 13)
        Me._lblAMagazzino.TabIndex = 22
        Me._lblAMagazzino.Text = "A magazzino"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._bnAnnulla.Location = New System.Drawing.Point(146, 130)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(75, 27)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnOk
        '
        Me._bnOk.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnOk.Location = New System.Drawing.Point(15, 130)
        Me._bnOk.Name = "_bnOk"
        Me._bnOk.Size = New System.Drawing.Size(75, 27)
        Me._bnOk.TabIndex = 20
        Me._bnOk.Text = "Procedi"
        Me._bnOk.UseVisualStyleBackColor = False
        '
        '_txtInEvasione
        '
        Me._txtInEvasione.Location = New System.Drawing.Point(89, 85)
        Me._txtInEvasione.Name = "_txtInEvasione"
        Me._txtInEvasione.Size = New System.Drawing.Size(45, 20)
        Me._txtInEvasione.TabIndex = 16
        '
        '_lblInEvasione
        '
        Me._lblInEvasione.AutoSize = True
        Me._lblInEvasione.Location = New System.Drawing.Point(80, 68)
        Me._lblInEvasione.Name = "_lblInEvasione"
        Me._lblInEvasione.Size = New System.Drawing.Size(62, 13)
        Me._lblInEvasione.TabIndex = 19
        Me._lblInEvasione.Text = "In evasione"
        '
        '_txtRimanenza
        '
        Me._txtRimanenza.Location = New System.Drawing.Point(15, 85)
        Me._txtRimanenza.Name = "_txtRimanenza"
        Me._txtRimanenza.ReadOnly = True
        Me._txtRimanenza.Size = New System.Drawing.Size(45, 20)
        Me._txtRimanenza.TabIndex = 15
        '
        '_lblRimanenza
        '
        Me._lblRimanenza.AutoSize = True
        Me._lblRimanenza.Location = New System.Drawing.Point(9, 68)
        Me._lblRimanenza.Name = "_lblRimanenza"
        Me._lblRimanenza.Size = New System.Drawing.Size(60, 13)
        Me._lblRimanenza.TabIndex = 17
        Me._lblRimanenza.Text = "Rimanenza"
        '
        '_txtArticolo
        '
        Me._txtArticolo.Location = New System.Drawing.Point(121, 35)
        Me._txtArticolo.Name = "_txtArticolo"
        Me._txtArticolo.ReadOnly = True
        Me._txtArticolo.Size = New System.Drawing.Size(100, 20)
        Me._txtArticolo.TabIndex = 13
        '
        '_lblArticolo
        '
        Me._lblArticolo.AutoSize = True
        Me._lblArticolo.Location = New System.Drawing.Point(118, 18)
        Me._lblArticolo.Name = "_lblArticolo"
        Me._lblArticolo.Size = New System.Drawing.Size(42, 13)
        Me._lblArticolo.TabIndex = 14
        Me._lblArticolo.Text = "Articolo"
        '
        '_txtOrdine
        '
        Me._txtOrdine.Location = New System.Drawing.Point(15, 35)
        Me._txtOrdine.Name = "_txtOrdine"
        Me._txtOrdine.ReadOnly = True
        Me._txtOrdine.Size = New System.Drawing.Size(100, 20)
        Me._txtOrdine.TabIndex = 12
        '
        '_lblOrdine
        '
        Me._lblOrdine.AutoSize = True
        Me._lblOrdine.Location = New System.Drawing.Point(12, 18)
        Me._lblOrdine.Name = "_lblOrdine"
        Me._lblOrdine.Size = New System.Drawing.Size(38, 13)
        Me._lblOrdine.TabIndex = 11
        Me._lblOrdine.Text = "Ordine"
        '
        'A113_OrdiniRicevutiEvasione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(241, 177)
        Me.Controls.Add(Me._txtAMagazzino)
        Me.Controls.Add(Me._lblAMagazzino)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnOk)
        Me.Controls.Add(Me._txtInEvasione)
        Me.Controls.Add(Me._lblInEvasione)
        Me.Controls.Add(Me._txtRimanenza)
        Me.Controls.Add(Me._lblRimanenza)
        Me.Controls.Add(Me._txtArticolo)
        Me.Controls.Add(Me._lblArticolo)
        Me.Controls.Add(Me._txtOrdine)
        Me.Controls.Add(Me._lblOrdine)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A113_OrdiniRicevutiEvasione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _txtAMagazzino As System.Windows.Forms.TextBox
    Friend WithEvents _lblAMagazzino As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnOk As System.Windows.Forms.Button
    Friend WithEvents _txtInEvasione As System.Windows.Forms.TextBox
    Friend WithEvents _lblInEvasione As System.Windows.Forms.Label
    Friend WithEvents _txtRimanenza As System.Windows.Forms.TextBox
    Friend WithEvents _lblRimanenza As System.Windows.Forms.Label
    Friend WithEvents _txtArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblArticolo As System.Windows.Forms.Label
    Friend WithEvents _txtOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblOrdine As System.Windows.Forms.Label


End Class
