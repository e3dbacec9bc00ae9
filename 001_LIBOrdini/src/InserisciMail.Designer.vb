<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InserisciMail
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.components = New System.ComponentModel.Container
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._txtIndirizzoMail = New System.Windows.Forms.TextBox
        Me._lblIndirizzoMail = New System.Windows.Forms.Label
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(164, 69)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 23
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(242, 69)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 24
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_txtIndirizzoMail
        '
        Me._txtIndirizzoMail.Location = New System.Drawing.Point(12, 27)
        Me._txtIndirizzoMail.MaxLength = 100
        Me._txtIndirizzoMail.Name = "_txtIndirizzoMail"
        Me._txtIndirizzoMail.Size = New System.Drawing.Size(450, 20)
        Me._txtIndirizzoMail.TabIndex = 22
        '
        '_lblIndirizzoMail
        '
        Me._lblIndirizzoMail.Location = New System.Drawing.Point(10, 4)
        Me._lblIndirizzoMail.Name = "_lblIndirizzoMail"
        Me._lblIndirizzoMail.Size = New System.Drawing.Size(100, 20)
        Me._lblIndirizzoMail.TabIndex = 21
        Me._lblIndirizzoMail.Text = "Indirizzo Mail:"
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        'InserisciMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._txtIndirizzoMail)
        Me.Controls.Add(Me._lblIndirizzoMail)
        Me.Name = "InserisciMail"
        Me.Size = New System.Drawing.Size(475, 107)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _txtIndirizzoMail As System.Windows.Forms.TextBox
    Friend WithEvents _lblIndirizzoMail As System.Windows.Forms.Label
    Friend WithEvents orologio As System.Windows.Forms.Timer

End Class
