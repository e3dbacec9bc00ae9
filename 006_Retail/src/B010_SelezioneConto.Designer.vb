<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B010_SelezioneConto
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._lblConto = New System.Windows.Forms.Label
        Me._txtConto = New System.Windows.Forms.TextBox
        Me._bnMeno = New System.Windows.Forms.Button
        Me._bnPiu = New System.Windows.Forms.Button
        Me._bnSeleziona = New System.Windows.Forms.Button
        Me._bnProspetto = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_lblConto
        '
        Me._lblConto.Location = New System.Drawing.Point(12, 20)
        Me._lblConto.Name = "_lblConto"
        Me._lblConto.Size = New System.Drawing.Size(370, 24)
        Me._lblConto.Text = "Tavolo"
        Me._lblConto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bnMeno
        '
        Me._bnMeno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me._bnMeno.Location = New System.Drawing.Point(40, 60)
        Me._bnMeno.Name = "_bnMeno"
        Me._bnMeno.Size = New System.Drawing.Size(80, 60)
        Me._bnMeno.TabIndex = 1
        Me._bnMeno.Text = "-"
        Me._bnMeno.UseVisualStyleBackColor = False
        '
        '_txtConto
        '
        Me._txtConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!)
        Me._txtConto.Location = New System.Drawing.Point(135, 65)
        Me._txtConto.Name = "_txtConto"
        Me._txtConto.Size = New System.Drawing.Size(120, 47)
        Me._txtConto.TabIndex = 0
        Me._txtConto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_bnPiu
        '
        Me._bnPiu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me._bnPiu.Location = New System.Drawing.Point(270, 60)
        Me._bnPiu.Name = "_bnPiu"
        Me._bnPiu.Size = New System.Drawing.Size(80, 60)
        Me._bnPiu.TabIndex = 2
        Me._bnPiu.Text = "+"
        Me._bnPiu.UseVisualStyleBackColor = False
        '
        '_bnSeleziona
        '
        Me._bnSeleziona.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSeleziona.Location = New System.Drawing.Point(40, 150)
        Me._bnSeleziona.Name = "_bnSeleziona"
        Me._bnSeleziona.Size = New System.Drawing.Size(145, 50)
        Me._bnSeleziona.TabIndex = 3
        Me._bnSeleziona.Text = "Seleziona"
        Me._bnSeleziona.UseVisualStyleBackColor = False
        '
        '_bnProspetto
        '
        Me._bnProspetto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnProspetto.Location = New System.Drawing.Point(205, 150)
        Me._bnProspetto.Name = "_bnProspetto"
        Me._bnProspetto.Size = New System.Drawing.Size(145, 50)
        Me._bnProspetto.TabIndex = 4
        Me._bnProspetto.Text = "Prospetto"
        Me._bnProspetto.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(310, 255)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 5
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'B010_SelezioneConto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(394, 299)
        Me.Controls.Add(Me._lblConto)
        Me.Controls.Add(Me._bnMeno)
        Me.Controls.Add(Me._txtConto)
        Me.Controls.Add(Me._bnPiu)
        Me.Controls.Add(Me._bnSeleziona)
        Me.Controls.Add(Me._bnProspetto)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B010_SelezioneConto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "   Conto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblConto As System.Windows.Forms.Label
    Friend WithEvents _txtConto As System.Windows.Forms.TextBox
    Friend WithEvents _bnMeno As System.Windows.Forms.Button
    Friend WithEvents _bnPiu As System.Windows.Forms.Button
    Friend WithEvents _bnSeleziona As System.Windows.Forms.Button
    Friend WithEvents _bnProspetto As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button

End Class
