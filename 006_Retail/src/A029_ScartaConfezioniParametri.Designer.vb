<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A029_ScartaConfezioniParametri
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._nudNumeroConfezioni = New System.Windows.Forms.NumericUpDown()
        Me._nudLivelloGiacenza = New System.Windows.Forms.NumericUpDown()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnConferma = New System.Windows.Forms.Button()
        Me._lblLivelloGiacenza = New System.Windows.Forms.Label()
        Me._chkImpDefault = New System.Windows.Forms.CheckBox()
        Me._lblNumeroConf = New System.Windows.Forms.Label()
        CType(Me._nudNumeroConfezioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nudLivelloGiacenza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_nudNumeroConfezioni
        '
        Me._nudNumeroConfezioni.Location = New System.Drawing.Point(384, 45)
        Me._nudNumeroConfezioni.Name = "_nudNumeroConfezioni"
        Me._nudNumeroConfezioni.Size = New System.Drawing.Size(66, 20)
        Me._nudNumeroConfezioni.TabIndex = 11
        '
        '_nudLivelloGiacenza
        '
        Me._nudLivelloGiacenza.Location = New System.Drawing.Point(199, 45)
        Me._nudLivelloGiacenza.Name = "_nudLivelloGiacenza"
        Me._nudLivelloGiacenza.Size = New System.Drawing.Size(63, 20)
        Me._nudLivelloGiacenza.TabIndex = 9
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(378, 92)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 13
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(12, 92)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(72, 32)
        Me._bnConferma.TabIndex = 12
        Me._bnConferma.Text = "Conferma"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_lblLivelloGiacenza
        '
        Me._lblLivelloGiacenza.Location = New System.Drawing.Point(268, 47)
        Me._lblLivelloGiacenza.Name = "_lblLivelloGiacenza"
        Me._lblLivelloGiacenza.Size = New System.Drawing.Size(110, 20)
        Me._lblLivelloGiacenza.TabIndex = 8
        Me._lblLivelloGiacenza.Text = "scarta confezioni n."
        '
        '_chkImpDefault
        '
        Me._chkImpDefault.Location = New System.Drawing.Point(12, 21)
        Me._chkImpDefault.Name = "_chkImpDefault"
        Me._chkImpDefault.Size = New System.Drawing.Size(200, 20)
        Me._chkImpDefault.TabIndex = 7
        Me._chkImpDefault.Text = "Utilizza impostazioni di default"
        Me._chkImpDefault.UseVisualStyleBackColor = True
        '
        '_lblNumeroConf
        '
        Me._lblNumeroConf.Location = New System.Drawing.Point(9, 47)
        Me._lblNumeroConf.Name = "_lblNumeroConf"
        Me._lblNumeroConf.Size = New System.Drawing.Size(184, 20)
        Me._lblNumeroConf.TabIndex = 10
        Me._lblNumeroConf.Text = "Quando la giacenza scende sotto"
        '
        'A029_ScartaConfezioniParametri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(468, 138)
        Me.Controls.Add(Me._nudNumeroConfezioni)
        Me.Controls.Add(Me._nudLivelloGiacenza)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._lblLivelloGiacenza)
        Me.Controls.Add(Me._chkImpDefault)
        Me.Controls.Add(Me._lblNumeroConf)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A029_ScartaConfezioniParametri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._nudNumeroConfezioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nudLivelloGiacenza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _nudNumeroConfezioni As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nudLivelloGiacenza As System.Windows.Forms.NumericUpDown
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _lblLivelloGiacenza As System.Windows.Forms.Label
    Friend WithEvents _chkImpDefault As System.Windows.Forms.CheckBox
    Friend WithEvents _lblNumeroConf As System.Windows.Forms.Label
End Class
