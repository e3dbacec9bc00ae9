<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A116_OrdiniCreazioneInterniDati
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
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnTastierino = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._txtQta = New System.Windows.Forms.TextBox
        Me._lblQta = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 79)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 23
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnTastierino
        '
        Me._bnTastierino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnTastierino.ForeColor = System.Drawing.Color.White
        Me._bnTastierino.Location = New System.Drawing.Point(168, 24)
        Me._bnTastierino.Name = "_bnTastierino"
        Me._bnTastierino.Size = New System.Drawing.Size(72, 32)
        Me._bnTastierino.TabIndex = 22
        Me._bnTastierino.Text = "Tastierino"
        Me._bnTastierino.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(168, 79)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 79)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 20
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_txtQta
        '
        Me._txtQta.Location = New System.Drawing.Point(12, 31)
        Me._txtQta.Name = "_txtQta"
        Me._txtQta.Size = New System.Drawing.Size(81, 20)
        Me._txtQta.TabIndex = 19
        '
        '_lblQta
        '
        Me._lblQta.Location = New System.Drawing.Point(10, 14)
        Me._lblQta.Name = "_lblQta"
        Me._lblQta.Size = New System.Drawing.Size(127, 13)
        Me._lblQta.TabIndex = 18
        Me._lblQta.Text = "Qta da riordinare"
        '
        'A116_OrdiniCreazioneInterniDati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(254, 126)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnTastierino)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._txtQta)
        Me.Controls.Add(Me._lblQta)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A116_OrdiniCreazioneInterniDati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnTastierino As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _txtQta As System.Windows.Forms.TextBox
    Friend WithEvents _lblQta As System.Windows.Forms.Label
End Class
