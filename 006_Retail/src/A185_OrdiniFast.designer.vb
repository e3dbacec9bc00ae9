<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A185_OrdiniFast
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

    'NOTA: la procedura che segue è richiesta per Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._bn_ordini = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(27, 236)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = " "
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(519, 281)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 34
        Me._bnAnnulla.Text = "ESCI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(26, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 29)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = " "
        '
        '_bn_ordini
        '
        Me._bn_ordini.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ordini.ForeColor = System.Drawing.Color.White
        Me._bn_ordini.Location = New System.Drawing.Point(394, 281)
        Me._bn_ordini.Name = "_bn_ordini"
        Me._bn_ordini.Size = New System.Drawing.Size(119, 32)
        Me._bn_ordini.TabIndex = 36
        Me._bn_ordini.Text = "APRI ORDINI"
        Me._bn_ordini.UseVisualStyleBackColor = False
        '
        'A185_OrdiniFast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(603, 325)
        Me.Controls.Add(Me._bn_ordini)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = NOMEFORM
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _bn_ordini As System.Windows.Forms.Button

End Class
