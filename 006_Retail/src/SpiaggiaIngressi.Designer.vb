<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaIngressi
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
        Me.components = New System.ComponentModel.Container
        Me._txtCitta = New System.Windows.Forms.TextBox
        Me._lblCitta = New System.Windows.Forms.Label
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._txtNomeBagno = New System.Windows.Forms.TextBox
        Me._lblNomeBagno = New System.Windows.Forms.Label
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._txtProvincia = New System.Windows.Forms.TextBox
        Me._lblProvincia = New System.Windows.Forms.Label
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._txtBagnino = New System.Windows.Forms.TextBox
        Me._lblBagnino = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtCitta
        '
        Me._txtCitta.Location = New System.Drawing.Point(9, 65)
        Me._txtCitta.MaxLength = 250
        Me._txtCitta.Name = "_txtCitta"
        Me._txtCitta.Size = New System.Drawing.Size(186, 20)
        Me._txtCitta.TabIndex = 16
        '
        '_lblCitta
        '
        Me._lblCitta.Location = New System.Drawing.Point(6, 49)
        Me._lblCitta.Name = "_lblCitta"
        Me._lblCitta.Size = New System.Drawing.Size(99, 13)
        Me._lblCitta.TabIndex = 14
        Me._lblCitta.Text = "Citta"
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(9, 136)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 40
        Me._bnInserisce.Text = "Aggiorna"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(277, 136)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 50
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_txtNomeBagno
        '
        Me._txtNomeBagno.Location = New System.Drawing.Point(9, 26)
        Me._txtNomeBagno.MaxLength = 250
        Me._txtNomeBagno.Name = "_txtNomeBagno"
        Me._txtNomeBagno.Size = New System.Drawing.Size(340, 20)
        Me._txtNomeBagno.TabIndex = 12
        '
        '_lblNomeBagno
        '
        Me._lblNomeBagno.Location = New System.Drawing.Point(6, 10)
        Me._lblNomeBagno.Name = "_lblNomeBagno"
        Me._lblNomeBagno.Size = New System.Drawing.Size(99, 13)
        Me._lblNomeBagno.TabIndex = 10
        Me._lblNomeBagno.Text = "Nome del Bagno"
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_txtProvincia
        '
        Me._txtProvincia.Location = New System.Drawing.Point(201, 65)
        Me._txtProvincia.MaxLength = 250
        Me._txtProvincia.Name = "_txtProvincia"
        Me._txtProvincia.Size = New System.Drawing.Size(148, 20)
        Me._txtProvincia.TabIndex = 20
        '
        '_lblProvincia
        '
        Me._lblProvincia.Location = New System.Drawing.Point(198, 49)
        Me._lblProvincia.Name = "_lblProvincia"
        Me._lblProvincia.Size = New System.Drawing.Size(99, 13)
        Me._lblProvincia.TabIndex = 18
        Me._lblProvincia.Text = "Provincia"
        '
        '_txtTelefono
        '
        Me._txtTelefono.Location = New System.Drawing.Point(201, 104)
        Me._txtTelefono.MaxLength = 250
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(148, 20)
        Me._txtTelefono.TabIndex = 28
        '
        '_lblTelefono
        '
        Me._lblTelefono.Location = New System.Drawing.Point(198, 88)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(99, 13)
        Me._lblTelefono.TabIndex = 26
        Me._lblTelefono.Text = "Telefono"
        '
        '_txtBagnino
        '
        Me._txtBagnino.Location = New System.Drawing.Point(9, 104)
        Me._txtBagnino.MaxLength = 250
        Me._txtBagnino.Name = "_txtBagnino"
        Me._txtBagnino.Size = New System.Drawing.Size(186, 20)
        Me._txtBagnino.TabIndex = 24
        '
        '_lblBagnino
        '
        Me._lblBagnino.Location = New System.Drawing.Point(6, 88)
        Me._lblBagnino.Name = "_lblBagnino"
        Me._lblBagnino.Size = New System.Drawing.Size(99, 13)
        Me._lblBagnino.TabIndex = 22
        Me._lblBagnino.Text = "Bagnino"
        '
        'SpiaggiaIngressi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 178)
        Me.Controls.Add(Me._txtTelefono)
        Me.Controls.Add(Me._lblTelefono)
        Me.Controls.Add(Me._txtBagnino)
        Me.Controls.Add(Me._lblBagnino)
        Me.Controls.Add(Me._txtProvincia)
        Me.Controls.Add(Me._lblProvincia)
        Me.Controls.Add(Me._txtCitta)
        Me.Controls.Add(Me._lblCitta)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtNomeBagno)
        Me.Controls.Add(Me._lblNomeBagno)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaIngressi"
        Me.Text = "Spiaggia Ingressi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCitta As System.Windows.Forms.TextBox
    Friend WithEvents _lblCitta As System.Windows.Forms.Label
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _txtNomeBagno As System.Windows.Forms.TextBox
    Friend WithEvents _lblNomeBagno As System.Windows.Forms.Label
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents _lblProvincia As System.Windows.Forms.Label
    Friend WithEvents _txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents _lblTelefono As System.Windows.Forms.Label
    Friend WithEvents _txtBagnino As System.Windows.Forms.TextBox
    Friend WithEvents _lblBagnino As System.Windows.Forms.Label
End Class
