<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A112_OrdiniRicevutiCliente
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
        Me._cmbCliente = New System.Windows.Forms.ComboBox
        Me._lblCliente = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnConferma = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_cmbCliente
        '
        Me._cmbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbCliente.FormattingEnabled = True
        Me._cmbCliente.Location = New System.Drawing.Point(12, 31)
        Me._cmbCliente.Name = "_cmbCliente"
        Me._cmbCliente.Size = New System.Drawing.Size(268, 21)
        Me._cmbCliente.TabIndex = 75
        '
        '_lblCliente
        '
        Me._lblCliente.Location = New System.Drawing.Point(12, 14)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(150, 20)
        Me._lblCliente.TabIndex = 78
        Me._lblCliente.Text = "Selezionare un cliente"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(210, 69)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 77
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(14, 69)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(72, 32)
        Me._bnConferma.TabIndex = 76
        Me._bnConferma.Text = "Conferma"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        'A112_OrdiniRicevutiCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(294, 118)
        Me.Controls.Add(Me._cmbCliente)
        Me.Controls.Add(Me._lblCliente)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnConferma)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A112_OrdiniRicevutiCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _cmbCliente As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCliente As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
End Class
