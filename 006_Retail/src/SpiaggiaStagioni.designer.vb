<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaStagioni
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
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblNote = New System.Windows.Forms.Label
        Me._txtNote = New System.Windows.Forms.TextBox
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._dtpInizio = New System.Windows.Forms.DateTimePicker
        Me._dtpFine = New System.Windows.Forms.DateTimePicker
        Me._lblDataInizio = New System.Windows.Forms.Label
        Me._lblDataFine = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.Location = New System.Drawing.Point(3, 4)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(75, 13)
        Me._lblDescrizione.TabIndex = 0
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(6, 20)
        Me._txtDescrizione.MaxLength = 250
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(340, 20)
        Me._txtDescrizione.TabIndex = 1
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.Window
        Me._bnRicerca.Enabled = False
        Me._bnRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicerca.Location = New System.Drawing.Point(156, 130)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 42
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(6, 130)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 40
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.Window
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnElimina.Location = New System.Drawing.Point(81, 130)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 41
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(274, 130)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 43
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblNote
        '
        Me._lblNote.Location = New System.Drawing.Point(3, 43)
        Me._lblNote.Name = "_lblNote"
        Me._lblNote.Size = New System.Drawing.Size(99, 13)
        Me._lblNote.TabIndex = 4
        Me._lblNote.Text = "Note"
        '
        '_txtNote
        '
        Me._txtNote.Location = New System.Drawing.Point(6, 59)
        Me._txtNote.MaxLength = 250
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(340, 20)
        Me._txtNote.TabIndex = 5
        '
        '_OpenFile
        '
        Me._OpenFile.RestoreDirectory = True
        Me._OpenFile.Title = "Seleziona"
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_dtpInizio
        '
        Me._dtpInizio.Location = New System.Drawing.Point(6, 101)
        Me._dtpInizio.Name = "_dtpInizio"
        Me._dtpInizio.Size = New System.Drawing.Size(167, 20)
        Me._dtpInizio.TabIndex = 12
        '
        '_dtpFine
        '
        Me._dtpFine.Location = New System.Drawing.Point(179, 101)
        Me._dtpFine.Name = "_dtpFine"
        Me._dtpFine.Size = New System.Drawing.Size(167, 20)
        Me._dtpFine.TabIndex = 16
        '
        '_lblDataInizio
        '
        Me._lblDataInizio.Location = New System.Drawing.Point(3, 84)
        Me._lblDataInizio.Name = "_lblDataInizio"
        Me._lblDataInizio.Size = New System.Drawing.Size(99, 13)
        Me._lblDataInizio.TabIndex = 10
        Me._lblDataInizio.Text = "Inizio stagione"
        '
        '_lblDataFine
        '
        Me._lblDataFine.Location = New System.Drawing.Point(176, 84)
        Me._lblDataFine.Name = "_lblDataFine"
        Me._lblDataFine.Size = New System.Drawing.Size(99, 13)
        Me._lblDataFine.TabIndex = 14
        Me._lblDataFine.Text = "Fine stagione"
        '
        'SpiaggiaStagioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 169)
        Me.Controls.Add(Me._lblDataFine)
        Me.Controls.Add(Me._lblDataInizio)
        Me.Controls.Add(Me._dtpFine)
        Me.Controls.Add(Me._dtpInizio)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me._lblNote)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._lblDescrizione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaStagioni"
        Me.Text = "Spiaggia Stagioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblNote As System.Windows.Forms.Label
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _dtpInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtpFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblDataInizio As System.Windows.Forms.Label
    Friend WithEvents _lblDataFine As System.Windows.Forms.Label
End Class
