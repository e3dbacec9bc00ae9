<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A117_OrdiniRicevutiDatiRicerca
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
        Me._lblData = New System.Windows.Forms.Label
        Me._calendario = New System.Windows.Forms.DateTimePicker
        Me._cmbAzienda = New System.Windows.Forms.ComboBox
        Me._bnConfirm = New System.Windows.Forms.Button
        Me._lblAzienda = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_lblData
        '
        Me._lblData.AutoSize = True
        Me._lblData.Location = New System.Drawing.Point(12, 60)
        Me._lblData.Name = "_lblData"
        Me._lblData.Size = New System.Drawing.Size(62, 13)
        Me._lblData.TabIndex = 16
        Me._lblData.Text = "Data ordine"
        '
        '_calendario
        '
        Me._calendario.Location = New System.Drawing.Point(12, 80)
        Me._calendario.Name = "_calendario"
        Me._calendario.Size = New System.Drawing.Size(216, 20)
        Me._calendario.TabIndex = 15
        '
        '_cmbAzienda
        '
        Me._cmbAzienda.FormattingEnabled = True
        Me._cmbAzienda.Location = New System.Drawing.Point(12, 31)
        Me._cmbAzienda.Name = "_cmbAzienda"
        Me._cmbAzienda.Size = New System.Drawing.Size(142, 21)
        Me._cmbAzienda.TabIndex = 14
        '
        '_bnConfirm
        '
        Me._bnConfirm.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConfirm.Location = New System.Drawing.Point(239, 77)
        Me._bnConfirm.Name = "_bnConfirm"
        Me._bnConfirm.Size = New System.Drawing.Size(74, 27)
        Me._bnConfirm.TabIndex = 13
        Me._bnConfirm.Text = "Conferma"
        Me._bnConfirm.UseVisualStyleBackColor = False
        '
        '_lblAzienda
        '
        Me._lblAzienda.AutoSize = True
        Me._lblAzienda.Location = New System.Drawing.Point(12, 14)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(45, 13)
        Me._lblAzienda.TabIndex = 12
        Me._lblAzienda.Text = "Azienda"
        '
        'A117_OrdiniRicevutiDatiRicerca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(327, 122)
        Me.Controls.Add(Me._lblData)
        Me.Controls.Add(Me._calendario)
        Me.Controls.Add(Me._cmbAzienda)
        Me.Controls.Add(Me._bnConfirm)
        Me.Controls.Add(Me._lblAzienda)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A117_OrdiniRicevutiDatiRicerca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblData As System.Windows.Forms.Label
    Friend WithEvents _calendario As System.Windows.Forms.DateTimePicker
    Friend WithEvents _cmbAzienda As System.Windows.Forms.ComboBox
    Friend WithEvents _bnConfirm As System.Windows.Forms.Button
    Friend WithEvents _lblAzienda As System.Windows.Forms.Label
End Class
