<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B015_SelezioneCliente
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
        Me.components = New System.ComponentModel.Container
        Me._rdbNomeBreve = New System.Windows.Forms.RadioButton
        Me._rdbDenominazione = New System.Windows.Forms.RadioButton
        Me._lblRicercaPer = New System.Windows.Forms.Label
        Me._btnTastieraPerClienti = New System.Windows.Forms.Button
        Me._txtRicercaCliente = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._btnClienteGenerico = New System.Windows.Forms.Button
        Me._btnAggiungi = New System.Windows.Forms.Button
        Me._rdbPIVA = New System.Windows.Forms.RadioButton
        Me._rdbCFISC = New System.Windows.Forms.RadioButton
        Me._gridClienti = New ElriTor.DataGridPlus
        Me._autoScatto = New System.Windows.Forms.Timer(Me.components)
        CType(Me._gridClienti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_rdbNomeBreve
        '
        Me._rdbNomeBreve.AutoSize = True
        Me._rdbNomeBreve.Location = New System.Drawing.Point(205, 14)
        Me._rdbNomeBreve.Name = "_rdbNomeBreve"
        Me._rdbNomeBreve.Size = New System.Drawing.Size(81, 17)
        Me._rdbNomeBreve.TabIndex = 3
        Me._rdbNomeBreve.Text = "nome breve"
        Me._rdbNomeBreve.UseVisualStyleBackColor = True
        '
        '_rdbDenominazione
        '
        Me._rdbDenominazione.AutoSize = True
        Me._rdbDenominazione.Checked = True
        Me._rdbDenominazione.Location = New System.Drawing.Point(103, 14)
        Me._rdbDenominazione.Name = "_rdbDenominazione"
        Me._rdbDenominazione.Size = New System.Drawing.Size(96, 17)
        Me._rdbDenominazione.TabIndex = 2
        Me._rdbDenominazione.TabStop = True
        Me._rdbDenominazione.Text = "denominazione"
        Me._rdbDenominazione.UseVisualStyleBackColor = True
        '
        '_lblRicercaPer
        '
        Me._lblRicercaPer.AutoSize = True
        Me._lblRicercaPer.Location = New System.Drawing.Point(16, 16)
        Me._lblRicercaPer.Name = "_lblRicercaPer"
        Me._lblRicercaPer.Size = New System.Drawing.Size(71, 13)
        Me._lblRicercaPer.TabIndex = 1
        Me._lblRicercaPer.Text = "Ricerca per..."
        '
        '_btnTastieraPerClienti
        '
        Me._btnTastieraPerClienti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnTastieraPerClienti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnTastieraPerClienti.Location = New System.Drawing.Point(555, 5)
        Me._btnTastieraPerClienti.Name = "_btnTastieraPerClienti"
        Me._btnTastieraPerClienti.Size = New System.Drawing.Size(50, 50)
        Me._btnTastieraPerClienti.TabIndex = 6
        Me._btnTastieraPerClienti.UseVisualStyleBackColor = False
        '
        '_txtRicercaCliente
        '
        Me._txtRicercaCliente.Location = New System.Drawing.Point(12, 35)
        Me._txtRicercaCliente.Name = "_txtRicercaCliente"
        Me._txtRicercaCliente.Size = New System.Drawing.Size(402, 20)
        Me._txtRicercaCliente.TabIndex = 0
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(533, 515)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 11
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnClienteGenerico
        '
        Me._btnClienteGenerico.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnClienteGenerico.ForeColor = System.Drawing.Color.White
        Me._btnClienteGenerico.Location = New System.Drawing.Point(12, 515)
        Me._btnClienteGenerico.Name = "_btnClienteGenerico"
        Me._btnClienteGenerico.Size = New System.Drawing.Size(142, 32)
        Me._btnClienteGenerico.TabIndex = 8
        Me._btnClienteGenerico.Text = "Cliente Generico"
        Me._btnClienteGenerico.UseVisualStyleBackColor = False
        '
        '_btnAggiungi
        '
        Me._btnAggiungi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungi.ForeColor = System.Drawing.Color.White
        Me._btnAggiungi.Location = New System.Drawing.Point(160, 515)
        Me._btnAggiungi.Name = "_btnAggiungi"
        Me._btnAggiungi.Size = New System.Drawing.Size(142, 32)
        Me._btnAggiungi.TabIndex = 9
        Me._btnAggiungi.Text = "Nuovo Cliente"
        Me._btnAggiungi.UseVisualStyleBackColor = False
        '
        '_rdbPIVA
        '
        Me._rdbPIVA.AutoSize = True
        Me._rdbPIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbPIVA.ForeColor = System.Drawing.Color.Lime
        Me._rdbPIVA.Location = New System.Drawing.Point(292, 12)
        Me._rdbPIVA.Name = "_rdbPIVA"
        Me._rdbPIVA.Size = New System.Drawing.Size(56, 20)
        Me._rdbPIVA.TabIndex = 4
        Me._rdbPIVA.Text = "PIVA"
        Me._rdbPIVA.UseVisualStyleBackColor = True
        '
        '_rdbCFISC
        '
        Me._rdbCFISC.AutoSize = True
        Me._rdbCFISC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbCFISC.ForeColor = System.Drawing.Color.Lime
        Me._rdbCFISC.Location = New System.Drawing.Point(351, 12)
        Me._rdbCFISC.Name = "_rdbCFISC"
        Me._rdbCFISC.Size = New System.Drawing.Size(64, 20)
        Me._rdbCFISC.TabIndex = 5
        Me._rdbCFISC.Text = "CFISC"
        Me._rdbCFISC.UseVisualStyleBackColor = True
        '
        '_gridClienti
        '
        Me._gridClienti.CaptionBackColor = System.Drawing.SystemColors.ActiveBorder
        Me._gridClienti.CaptionVisible = False
        Me._gridClienti.DataMember = ""
        Me._gridClienti.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridClienti.Location = New System.Drawing.Point(12, 61)
        Me._gridClienti.Name = "_gridClienti"
        Me._gridClienti.PreferredRowHeight = 45
        Me._gridClienti.ReadOnly = True
        Me._gridClienti.RowHeadersVisible = False
        Me._gridClienti.Size = New System.Drawing.Size(593, 448)
        Me._gridClienti.TabIndex = 7
        '
        '_autoScatto
        '
        Me._autoScatto.Interval = 1000
        '
        'B015_SelezioneCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(614, 556)
        Me.Controls.Add(Me._rdbCFISC)
        Me.Controls.Add(Me._rdbPIVA)
        Me.Controls.Add(Me._btnAggiungi)
        Me.Controls.Add(Me._btnClienteGenerico)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._rdbNomeBreve)
        Me.Controls.Add(Me._rdbDenominazione)
        Me.Controls.Add(Me._lblRicercaPer)
        Me.Controls.Add(Me._btnTastieraPerClienti)
        Me.Controls.Add(Me._txtRicercaCliente)
        Me.Controls.Add(Me._gridClienti)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B015_SelezioneCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridClienti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _rdbNomeBreve As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbDenominazione As System.Windows.Forms.RadioButton
    Friend WithEvents _lblRicercaPer As System.Windows.Forms.Label
    Friend WithEvents _btnTastieraPerClienti As System.Windows.Forms.Button
    Friend WithEvents _txtRicercaCliente As System.Windows.Forms.TextBox
    Friend WithEvents _gridClienti As ElriTor.DataGridPlus
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _btnClienteGenerico As System.Windows.Forms.Button
    Friend WithEvents _btnAggiungi As System.Windows.Forms.Button
    Friend WithEvents _rdbPIVA As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCFISC As System.Windows.Forms.RadioButton
    Friend WithEvents _autoScatto As System.Windows.Forms.Timer
End Class
