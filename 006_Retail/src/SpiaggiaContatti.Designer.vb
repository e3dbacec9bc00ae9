<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaContatti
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
        Me.components = New System.ComponentModel.Container
        Me.Orologio = New System.Windows.Forms.Timer(Me.components)
        Me._lblNome = New System.Windows.Forms.Label
        Me._lblCognome = New System.Windows.Forms.Label
        Me._lblRagioneSociale = New System.Windows.Forms.Label
        Me._lblVia = New System.Windows.Forms.Label
        Me._lblNumero = New System.Windows.Forms.Label
        Me._lblComune = New System.Windows.Forms.Label
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._lblConvenzione = New System.Windows.Forms.Label
        Me._lblNote = New System.Windows.Forms.Label
        Me._txtNome = New System.Windows.Forms.TextBox
        Me._txtCognome = New System.Windows.Forms.TextBox
        Me._txtRagioneSociale = New System.Windows.Forms.TextBox
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._txtNumero = New System.Windows.Forms.TextBox
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._txtPartitaIVA = New System.Windows.Forms.TextBox
        Me._txtCodiceFiscale = New System.Windows.Forms.TextBox
        Me._lblPartitaIVA = New System.Windows.Forms.Label
        Me._lblCodiceFiscale = New System.Windows.Forms.Label
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._cmbConvenzione = New System.Windows.Forms.ComboBox
        Me._txtNote = New System.Windows.Forms.TextBox
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._txtCellulare = New System.Windows.Forms.TextBox
        Me._lblCellulare = New System.Windows.Forms.Label
        Me._txtCellulare2 = New System.Windows.Forms.TextBox
        Me._lblCellulare2 = New System.Windows.Forms.Label
        Me._txtDocumento = New System.Windows.Forms.TextBox
        Me._lblDocumento = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Orologio
        '
        Me.Orologio.Enabled = True
        Me.Orologio.Interval = 90
        '
        '_lblNome
        '
        Me._lblNome.Location = New System.Drawing.Point(5, 1)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(45, 13)
        Me._lblNome.TabIndex = 0
        Me._lblNome.Text = "Nome"
        '
        '_lblCognome
        '
        Me._lblCognome.Location = New System.Drawing.Point(132, 1)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(62, 13)
        Me._lblCognome.TabIndex = 1
        Me._lblCognome.Text = "Cognome"
        '
        '_lblRagioneSociale
        '
        Me._lblRagioneSociale.Location = New System.Drawing.Point(289, 2)
        Me._lblRagioneSociale.Name = "_lblRagioneSociale"
        Me._lblRagioneSociale.Size = New System.Drawing.Size(83, 12)
        Me._lblRagioneSociale.TabIndex = 2
        Me._lblRagioneSociale.Text = "Ragione sociale"
        '
        '_lblVia
        '
        Me._lblVia.Location = New System.Drawing.Point(5, 75)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(27, 11)
        Me._lblVia.TabIndex = 5
        Me._lblVia.Text = "Via"
        '
        '_lblNumero
        '
        Me._lblNumero.Location = New System.Drawing.Point(174, 75)
        Me._lblNumero.Name = "_lblNumero"
        Me._lblNumero.Size = New System.Drawing.Size(52, 11)
        Me._lblNumero.TabIndex = 6
        Me._lblNumero.Text = "Numero"
        '
        '_lblComune
        '
        Me._lblComune.Location = New System.Drawing.Point(135, 114)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(50, 11)
        Me._lblComune.TabIndex = 7
        Me._lblComune.Text = "Comune"
        '
        '_lblTelefono
        '
        Me._lblTelefono.Location = New System.Drawing.Point(5, 153)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(55, 11)
        Me._lblTelefono.TabIndex = 8
        Me._lblTelefono.Text = "Telefono"
        '
        '_lblConvenzione
        '
        Me._lblConvenzione.Location = New System.Drawing.Point(291, 113)
        Me._lblConvenzione.Name = "_lblConvenzione"
        Me._lblConvenzione.Size = New System.Drawing.Size(81, 11)
        Me._lblConvenzione.TabIndex = 9
        Me._lblConvenzione.Text = "Convenzione"
        '
        '_lblNote
        '
        Me._lblNote.Location = New System.Drawing.Point(291, 39)
        Me._lblNote.Name = "_lblNote"
        Me._lblNote.Size = New System.Drawing.Size(34, 11)
        Me._lblNote.TabIndex = 10
        Me._lblNote.Text = "Note"
        '
        '_txtNome
        '
        Me._txtNome.Location = New System.Drawing.Point(5, 15)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(124, 20)
        Me._txtNome.TabIndex = 11
        '
        '_txtCognome
        '
        Me._txtCognome.Location = New System.Drawing.Point(135, 15)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 12
        '
        '_txtRagioneSociale
        '
        Me._txtRagioneSociale.Location = New System.Drawing.Point(291, 15)
        Me._txtRagioneSociale.MaxLength = 200
        Me._txtRagioneSociale.Name = "_txtRagioneSociale"
        Me._txtRagioneSociale.Size = New System.Drawing.Size(148, 20)
        Me._txtRagioneSociale.TabIndex = 13
        '
        '_txtVia
        '
        Me._txtVia.Location = New System.Drawing.Point(5, 88)
        Me._txtVia.MaxLength = 100
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(163, 20)
        Me._txtVia.TabIndex = 17
        '
        '_txtNumero
        '
        Me._txtNumero.Location = New System.Drawing.Point(174, 88)
        Me._txtNumero.MaxLength = 10
        Me._txtNumero.Name = "_txtNumero"
        Me._txtNumero.Size = New System.Drawing.Size(111, 20)
        Me._txtNumero.TabIndex = 18
        '
        '_cmbComune
        '
        Me._cmbComune.Location = New System.Drawing.Point(135, 127)
        Me._cmbComune.MaxLength = 50
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(150, 21)
        Me._cmbComune.TabIndex = 20
        '
        '_txtPartitaIVA
        '
        Me._txtPartitaIVA.Location = New System.Drawing.Point(135, 51)
        Me._txtPartitaIVA.MaxLength = 11
        Me._txtPartitaIVA.Name = "_txtPartitaIVA"
        Me._txtPartitaIVA.Size = New System.Drawing.Size(150, 20)
        Me._txtPartitaIVA.TabIndex = 15
        '
        '_txtCodiceFiscale
        '
        Me._txtCodiceFiscale.Location = New System.Drawing.Point(8, 51)
        Me._txtCodiceFiscale.MaxLength = 16
        Me._txtCodiceFiscale.Name = "_txtCodiceFiscale"
        Me._txtCodiceFiscale.Size = New System.Drawing.Size(121, 20)
        Me._txtCodiceFiscale.TabIndex = 14
        '
        '_lblPartitaIVA
        '
        Me._lblPartitaIVA.Location = New System.Drawing.Point(132, 38)
        Me._lblPartitaIVA.Name = "_lblPartitaIVA"
        Me._lblPartitaIVA.Size = New System.Drawing.Size(62, 11)
        Me._lblPartitaIVA.TabIndex = 32
        Me._lblPartitaIVA.Text = "Partita IVA"
        '
        '_lblCodiceFiscale
        '
        Me._lblCodiceFiscale.Location = New System.Drawing.Point(5, 38)
        Me._lblCodiceFiscale.Name = "_lblCodiceFiscale"
        Me._lblCodiceFiscale.Size = New System.Drawing.Size(80, 11)
        Me._lblCodiceFiscale.TabIndex = 31
        Me._lblCodiceFiscale.Text = "Codice fiscale"
        '
        '_txtTelefono
        '
        Me._txtTelefono.Location = New System.Drawing.Point(5, 166)
        Me._txtTelefono.MaxLength = 25
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(124, 20)
        Me._txtTelefono.TabIndex = 22
        '
        '_cmbConvenzione
        '
        Me._cmbConvenzione.Location = New System.Drawing.Point(291, 127)
        Me._cmbConvenzione.MaxLength = 250
        Me._cmbConvenzione.Name = "_cmbConvenzione"
        Me._cmbConvenzione.Size = New System.Drawing.Size(148, 21)
        Me._cmbConvenzione.TabIndex = 21
        '
        '_txtNote
        '
        Me._txtNote.Location = New System.Drawing.Point(291, 51)
        Me._txtNote.MaxLength = 250
        Me._txtNote.Multiline = True
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(148, 57)
        Me._txtNote.TabIndex = 16
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.Window
        Me._bnRicerca.Enabled = False
        Me._bnRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicerca.Location = New System.Drawing.Point(155, 192)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 60
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(5, 192)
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
        Me._bnElimina.Location = New System.Drawing.Point(80, 192)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 55
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(368, 192)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 65
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_txtCellulare
        '
        Me._txtCellulare.Location = New System.Drawing.Point(135, 166)
        Me._txtCellulare.MaxLength = 20
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(124, 20)
        Me._txtCellulare.TabIndex = 23
        '
        '_lblCellulare
        '
        Me._lblCellulare.Location = New System.Drawing.Point(135, 153)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(55, 11)
        Me._lblCellulare.TabIndex = 66
        Me._lblCellulare.Text = "Cellulare"
        '
        '_txtCellulare2
        '
        Me._txtCellulare2.Location = New System.Drawing.Point(265, 166)
        Me._txtCellulare2.MaxLength = 20
        Me._txtCellulare2.Name = "_txtCellulare2"
        Me._txtCellulare2.Size = New System.Drawing.Size(124, 20)
        Me._txtCellulare2.TabIndex = 24
        '
        '_lblCellulare2
        '
        Me._lblCellulare2.Location = New System.Drawing.Point(265, 153)
        Me._lblCellulare2.Name = "_lblCellulare2"
        Me._lblCellulare2.Size = New System.Drawing.Size(74, 11)
        Me._lblCellulare2.TabIndex = 68
        Me._lblCellulare2.Text = "Cellulare"
        '
        '_txtDocumento
        '
        Me._txtDocumento.Location = New System.Drawing.Point(5, 127)
        Me._txtDocumento.MaxLength = 20
        Me._txtDocumento.Name = "_txtDocumento"
        Me._txtDocumento.Size = New System.Drawing.Size(124, 20)
        Me._txtDocumento.TabIndex = 19
        '
        '_lblDocumento
        '
        Me._lblDocumento.Location = New System.Drawing.Point(5, 114)
        Me._lblDocumento.Name = "_lblDocumento"
        Me._lblDocumento.Size = New System.Drawing.Size(72, 14)
        Me._lblDocumento.TabIndex = 70
        Me._lblDocumento.Text = "Documento"
        '
        'SpiaggiaContatti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 232)
        Me.Controls.Add(Me._txtDocumento)
        Me.Controls.Add(Me._lblDocumento)
        Me.Controls.Add(Me._txtCellulare2)
        Me.Controls.Add(Me._lblCellulare2)
        Me.Controls.Add(Me._txtCellulare)
        Me.Controls.Add(Me._lblCellulare)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me._cmbConvenzione)
        Me.Controls.Add(Me._txtTelefono)
        Me.Controls.Add(Me._txtPartitaIVA)
        Me.Controls.Add(Me._txtCodiceFiscale)
        Me.Controls.Add(Me._lblPartitaIVA)
        Me.Controls.Add(Me._lblCodiceFiscale)
        Me.Controls.Add(Me._cmbComune)
        Me.Controls.Add(Me._txtNumero)
        Me.Controls.Add(Me._txtVia)
        Me.Controls.Add(Me._txtRagioneSociale)
        Me.Controls.Add(Me._txtCognome)
        Me.Controls.Add(Me._txtNome)
        Me.Controls.Add(Me._lblNote)
        Me.Controls.Add(Me._lblConvenzione)
        Me.Controls.Add(Me._lblTelefono)
        Me.Controls.Add(Me._lblComune)
        Me.Controls.Add(Me._lblNumero)
        Me.Controls.Add(Me._lblVia)
        Me.Controls.Add(Me._lblRagioneSociale)
        Me.Controls.Add(Me._lblCognome)
        Me.Controls.Add(Me._lblNome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaContatti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contatti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Orologio As System.Windows.Forms.Timer
    Friend WithEvents _lblNome As System.Windows.Forms.Label
    Friend WithEvents _lblCognome As System.Windows.Forms.Label
    Friend WithEvents _lblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _lblNumero As System.Windows.Forms.Label
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _lblTelefono As System.Windows.Forms.Label
    Friend WithEvents _lblConvenzione As System.Windows.Forms.Label
    Friend WithEvents _lblNote As System.Windows.Forms.Label
    Friend WithEvents _txtNome As System.Windows.Forms.TextBox
    Friend WithEvents _txtCognome As System.Windows.Forms.TextBox
    Friend WithEvents _txtRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents _cmbComune As System.Windows.Forms.ComboBox
    Friend WithEvents _txtPartitaIVA As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblPartitaIVA As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents _txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents _cmbConvenzione As System.Windows.Forms.ComboBox
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _txtCellulare As System.Windows.Forms.TextBox
    Friend WithEvents _lblCellulare As System.Windows.Forms.Label
    Friend WithEvents _txtCellulare2 As System.Windows.Forms.TextBox
    Friend WithEvents _lblCellulare2 As System.Windows.Forms.Label
    Friend WithEvents _txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents _lblDocumento As System.Windows.Forms.Label
End Class
