<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A028_ConfezioniQuantita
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
        Me._lblQtaConfezione = New System.Windows.Forms.Label
        Me._txtCodConfezione = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnAggiorna = New System.Windows.Forms.Button
        Me._txtQtaConfezione = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_lblQtaConfezione
        '
        Me._lblQtaConfezione.ForeColor = System.Drawing.Color.White
        Me._lblQtaConfezione.Location = New System.Drawing.Point(12, 62)
        Me._lblQtaConfezione.Name = "_lblQtaConfezione"
        Me._lblQtaConfezione.Size = New System.Drawing.Size(162, 13)
        Me._lblQtaConfezione.TabIndex = 9
        Me._lblQtaConfezione.Text = "Quantità Confezione"
        '
        '_txtCodConfezione
        '
        Me._txtCodConfezione.Enabled = False
        Me._txtCodConfezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodConfezione.Location = New System.Drawing.Point(14, 35)
        Me._txtCodConfezione.Name = "_txtCodConfezione"
        Me._txtCodConfezione.ReadOnly = True
        Me._txtCodConfezione.Size = New System.Drawing.Size(72, 20)
        Me._txtCodConfezione.TabIndex = 8
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(195, 135)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 12
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnAggiorna
        '
        Me._bnAggiorna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiorna.ForeColor = System.Drawing.Color.White
        Me._bnAggiorna.Location = New System.Drawing.Point(14, 135)
        Me._bnAggiorna.Name = "_bnAggiorna"
        Me._bnAggiorna.Size = New System.Drawing.Size(72, 32)
        Me._bnAggiorna.TabIndex = 11
        Me._bnAggiorna.Text = "Aggiorna"
        Me._bnAggiorna.UseVisualStyleBackColor = False
        '
        '_txtQtaConfezione
        '
        Me._txtQtaConfezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQtaConfezione.Location = New System.Drawing.Point(14, 81)
        Me._txtQtaConfezione.Name = "_txtQtaConfezione"
        Me._txtQtaConfezione.Size = New System.Drawing.Size(100, 20)
        Me._txtQtaConfezione.TabIndex = 10
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 18)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 7
        Me._lblCodice.Text = "Codice"
        '
        'A028_ConfezioniQuantita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(280, 179)
        Me.Controls.Add(Me._lblQtaConfezione)
        Me.Controls.Add(Me._txtCodConfezione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnAggiorna)
        Me.Controls.Add(Me._txtQtaConfezione)
        Me.Controls.Add(Me._lblCodice)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A028_ConfezioniQuantita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblQtaConfezione As System.Windows.Forms.Label
    Friend WithEvents _txtCodConfezione As System.Windows.Forms.TextBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnAggiorna As System.Windows.Forms.Button
    Friend WithEvents _txtQtaConfezione As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
End Class
