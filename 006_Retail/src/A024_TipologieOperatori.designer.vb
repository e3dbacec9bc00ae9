<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A024_TipologieOperatori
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
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._bnNessuno = New System.Windows.Forms.Button
        Me._bnTutti = New System.Windows.Forms.Button
        Me._GbPermessiOperatori = New System.Windows.Forms.GroupBox
        Me._ChkLstPermessiAbilitati = New System.Windows.Forms.CheckedListBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._lblCodice = New System.Windows.Forms.Label
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._GbPermessiOperatori.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtCodice
        '
        Me._txtCodice.Enabled = False
        Me._txtCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodice.Location = New System.Drawing.Point(14, 26)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(72, 20)
        Me._txtCodice.TabIndex = 14
        '
        '_bnNessuno
        '
        Me._bnNessuno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnNessuno.ForeColor = System.Drawing.Color.White
        Me._bnNessuno.Location = New System.Drawing.Point(342, 99)
        Me._bnNessuno.Name = "_bnNessuno"
        Me._bnNessuno.Size = New System.Drawing.Size(72, 23)
        Me._bnNessuno.TabIndex = 18
        Me._bnNessuno.Text = "Nessuno"
        Me._bnNessuno.UseVisualStyleBackColor = False
        '
        '_bnTutti
        '
        Me._bnTutti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnTutti.ForeColor = System.Drawing.Color.White
        Me._bnTutti.Location = New System.Drawing.Point(14, 99)
        Me._bnTutti.Name = "_bnTutti"
        Me._bnTutti.Size = New System.Drawing.Size(72, 23)
        Me._bnTutti.TabIndex = 17
        Me._bnTutti.Text = "Tutti"
        Me._bnTutti.UseVisualStyleBackColor = False
        '
        '_GbPermessiOperatori
        '
        Me._GbPermessiOperatori.Controls.Add(Me._ChkLstPermessiAbilitati)
        Me._GbPermessiOperatori.ForeColor = System.Drawing.Color.White
        Me._GbPermessiOperatori.Location = New System.Drawing.Point(16, 132)
        Me._GbPermessiOperatori.Name = "_GbPermessiOperatori"
        Me._GbPermessiOperatori.Size = New System.Drawing.Size(398, 273)
        Me._GbPermessiOperatori.TabIndex = 19
        Me._GbPermessiOperatori.TabStop = False
        Me._GbPermessiOperatori.Text = "Permessi Abilitati"
        '
        '_ChkLstPermessiAbilitati
        '
        Me._ChkLstPermessiAbilitati.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkLstPermessiAbilitati.FormattingEnabled = True
        Me._ChkLstPermessiAbilitati.Location = New System.Drawing.Point(12, 18)
        Me._ChkLstPermessiAbilitati.Name = "_ChkLstPermessiAbilitati"
        Me._ChkLstPermessiAbilitati.Size = New System.Drawing.Size(374, 244)
        Me._ChkLstPermessiAbilitati.TabIndex = 8
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(342, 425)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 23
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(170, 425)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 22
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 425)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 21
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(14, 425)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 20
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 9)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 13
        Me._lblCodice.Text = "Codice"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(14, 72)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(400, 20)
        Me._txtDenominazione.TabIndex = 16
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(12, 51)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 15
        Me._lblDenominazione.Text = "Denominazione "
        '
        'A024_TipologieOperatori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(431, 464)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._bnNessuno)
        Me.Controls.Add(Me._bnTutti)
        Me.Controls.Add(Me._GbPermessiOperatori)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._lblDenominazione)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A024_TipologieOperatori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._GbPermessiOperatori.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _bnNessuno As System.Windows.Forms.Button
    Friend WithEvents _bnTutti As System.Windows.Forms.Button
    Friend WithEvents _GbPermessiOperatori As System.Windows.Forms.GroupBox
    Friend WithEvents _ChkLstPermessiAbilitati As System.Windows.Forms.CheckedListBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label

End Class
