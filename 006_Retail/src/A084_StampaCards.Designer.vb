<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A084_StampaCards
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
        Me._bnPiu = New System.Windows.Forms.Button
        Me._bnMeno = New System.Windows.Forms.Button
        Me._txtNumFidelity = New System.Windows.Forms.TextBox
        Me._lblNumFidelity = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnEsegui = New System.Windows.Forms.Button
        Me._cmbTipoFidelity = New System.Windows.Forms.ComboBox
        Me._lblTipoFidelity = New System.Windows.Forms.Label
        Me._txtAlCliente = New System.Windows.Forms.TextBox
        Me._lblAlCliente = New System.Windows.Forms.Label
        Me._bnRicercaAlCliente = New System.Windows.Forms.Button
        Me._txtDalCliente = New System.Windows.Forms.TextBox
        Me._lblDalCliente = New System.Windows.Forms.Label
        Me._bnRicercaDalCliente = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_bnPiu
        '
        Me._bnPiu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiu.ForeColor = System.Drawing.Color.White
        Me._bnPiu.Location = New System.Drawing.Point(437, 70)
        Me._bnPiu.Name = "_bnPiu"
        Me._bnPiu.Size = New System.Drawing.Size(34, 23)
        Me._bnPiu.TabIndex = 68
        Me._bnPiu.Text = "+"
        Me._bnPiu.UseVisualStyleBackColor = False
        '
        '_bnMeno
        '
        Me._bnMeno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMeno.ForeColor = System.Drawing.Color.White
        Me._bnMeno.Location = New System.Drawing.Point(314, 70)
        Me._bnMeno.Name = "_bnMeno"
        Me._bnMeno.Size = New System.Drawing.Size(34, 23)
        Me._bnMeno.TabIndex = 67
        Me._bnMeno.Text = "-"
        Me._bnMeno.UseVisualStyleBackColor = False
        '
        '_txtNumFidelity
        '
        Me._txtNumFidelity.BackColor = System.Drawing.Color.White
        Me._txtNumFidelity.Location = New System.Drawing.Point(354, 70)
        Me._txtNumFidelity.Name = "_txtNumFidelity"
        Me._txtNumFidelity.Size = New System.Drawing.Size(77, 20)
        Me._txtNumFidelity.TabIndex = 65
        Me._txtNumFidelity.Text = "1"
        Me._txtNumFidelity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblNumFidelity
        '
        Me._lblNumFidelity.ForeColor = System.Drawing.Color.White
        Me._lblNumFidelity.Location = New System.Drawing.Point(319, 54)
        Me._lblNumFidelity.Name = "_lblNumFidelity"
        Me._lblNumFidelity.Size = New System.Drawing.Size(154, 13)
        Me._lblNumFidelity.TabIndex = 66
        Me._lblNumFidelity.Text = "Numero Fidelity da stampare"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(399, 117)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 64
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnEsegui
        '
        Me._bnEsegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsegui.ForeColor = System.Drawing.Color.White
        Me._bnEsegui.Location = New System.Drawing.Point(14, 117)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(162, 32)
        Me._bnEsegui.TabIndex = 63
        Me._bnEsegui.Text = "Esegui Anteprima a Video"
        Me._bnEsegui.UseVisualStyleBackColor = False
        '
        '_cmbTipoFidelity
        '
        Me._cmbTipoFidelity.FormattingEnabled = True
        Me._cmbTipoFidelity.Items.AddRange(New Object() {"TUTTE", "SCALARE", "ROSSO", "PUNTI", "Giornaliera", "Multipla"})
        Me._cmbTipoFidelity.Location = New System.Drawing.Point(314, 28)
        Me._cmbTipoFidelity.Name = "_cmbTipoFidelity"
        Me._cmbTipoFidelity.Size = New System.Drawing.Size(157, 21)
        Me._cmbTipoFidelity.TabIndex = 61
        Me._cmbTipoFidelity.Text = "TUTTE"
        '
        '_lblTipoFidelity
        '
        Me._lblTipoFidelity.ForeColor = System.Drawing.Color.White
        Me._lblTipoFidelity.Location = New System.Drawing.Point(319, 12)
        Me._lblTipoFidelity.Name = "_lblTipoFidelity"
        Me._lblTipoFidelity.Size = New System.Drawing.Size(152, 20)
        Me._lblTipoFidelity.TabIndex = 62
        Me._lblTipoFidelity.Text = "Tipo Fidelity da stampare"
        '
        '_txtAlCliente
        '
        Me._txtAlCliente.BackColor = System.Drawing.SystemColors.Window
        Me._txtAlCliente.ForeColor = System.Drawing.Color.Black
        Me._txtAlCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtAlCliente.Location = New System.Drawing.Point(14, 71)
        Me._txtAlCliente.MaxLength = 11
        Me._txtAlCliente.Name = "_txtAlCliente"
        Me._txtAlCliente.ReadOnly = True
        Me._txtAlCliente.Size = New System.Drawing.Size(200, 20)
        Me._txtAlCliente.TabIndex = 59
        '
        '_lblAlCliente
        '
        Me._lblAlCliente.ForeColor = System.Drawing.Color.White
        Me._lblAlCliente.Location = New System.Drawing.Point(12, 54)
        Me._lblAlCliente.Name = "_lblAlCliente"
        Me._lblAlCliente.Size = New System.Drawing.Size(100, 20)
        Me._lblAlCliente.TabIndex = 58
        Me._lblAlCliente.Text = "Al cliente..."
        '
        '_bnRicercaAlCliente
        '
        Me._bnRicercaAlCliente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicercaAlCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRicercaAlCliente.ForeColor = System.Drawing.Color.White
        Me._bnRicercaAlCliente.Location = New System.Drawing.Point(226, 69)
        Me._bnRicercaAlCliente.Name = "_bnRicercaAlCliente"
        Me._bnRicercaAlCliente.Size = New System.Drawing.Size(43, 23)
        Me._bnRicercaAlCliente.TabIndex = 60
        Me._bnRicercaAlCliente.Text = "..."
        Me._bnRicercaAlCliente.UseVisualStyleBackColor = False
        '
        '_txtDalCliente
        '
        Me._txtDalCliente.BackColor = System.Drawing.SystemColors.Window
        Me._txtDalCliente.ForeColor = System.Drawing.Color.Black
        Me._txtDalCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtDalCliente.Location = New System.Drawing.Point(14, 31)
        Me._txtDalCliente.MaxLength = 11
        Me._txtDalCliente.Name = "_txtDalCliente"
        Me._txtDalCliente.ReadOnly = True
        Me._txtDalCliente.Size = New System.Drawing.Size(200, 20)
        Me._txtDalCliente.TabIndex = 56
        '
        '_lblDalCliente
        '
        Me._lblDalCliente.ForeColor = System.Drawing.Color.White
        Me._lblDalCliente.Location = New System.Drawing.Point(12, 14)
        Me._lblDalCliente.Name = "_lblDalCliente"
        Me._lblDalCliente.Size = New System.Drawing.Size(100, 20)
        Me._lblDalCliente.TabIndex = 55
        Me._lblDalCliente.Text = "Dal cliente..."
        '
        '_bnRicercaDalCliente
        '
        Me._bnRicercaDalCliente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicercaDalCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRicercaDalCliente.ForeColor = System.Drawing.Color.White
        Me._bnRicercaDalCliente.Location = New System.Drawing.Point(226, 29)
        Me._bnRicercaDalCliente.Name = "_bnRicercaDalCliente"
        Me._bnRicercaDalCliente.Size = New System.Drawing.Size(43, 23)
        Me._bnRicercaDalCliente.TabIndex = 57
        Me._bnRicercaDalCliente.Text = "..."
        Me._bnRicercaDalCliente.UseVisualStyleBackColor = False
        '
        'A084_StampaCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(485, 162)
        Me.Controls.Add(Me._bnPiu)
        Me.Controls.Add(Me._bnMeno)
        Me.Controls.Add(Me._txtNumFidelity)
        Me.Controls.Add(Me._lblNumFidelity)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnEsegui)
        Me.Controls.Add(Me._cmbTipoFidelity)
        Me.Controls.Add(Me._lblTipoFidelity)
        Me.Controls.Add(Me._txtAlCliente)
        Me.Controls.Add(Me._lblAlCliente)
        Me.Controls.Add(Me._bnRicercaAlCliente)
        Me.Controls.Add(Me._txtDalCliente)
        Me.Controls.Add(Me._lblDalCliente)
        Me.Controls.Add(Me._bnRicercaDalCliente)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A084_StampaCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnPiu As System.Windows.Forms.Button
    Friend WithEvents _bnMeno As System.Windows.Forms.Button
    Friend WithEvents _txtNumFidelity As System.Windows.Forms.TextBox
    Friend WithEvents _lblNumFidelity As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    Friend WithEvents _cmbTipoFidelity As System.Windows.Forms.ComboBox
    Friend WithEvents _lblTipoFidelity As System.Windows.Forms.Label
    Friend WithEvents _txtAlCliente As System.Windows.Forms.TextBox
    Friend WithEvents _lblAlCliente As System.Windows.Forms.Label
    Friend WithEvents _bnRicercaAlCliente As System.Windows.Forms.Button
    Friend WithEvents _txtDalCliente As System.Windows.Forms.TextBox
    Friend WithEvents _lblDalCliente As System.Windows.Forms.Label
    Friend WithEvents _bnRicercaDalCliente As System.Windows.Forms.Button

End Class
