<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B014_FunzioniDispositivi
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
        Me._bnVendita = New System.Windows.Forms.Button
        Me._gbFiscale = New System.Windows.Forms.GroupBox
        Me._chkCFOrdinaria = New System.Windows.Forms.CheckBox
        Me._chkCFSemplificata = New System.Windows.Forms.CheckBox
        Me._lblTestoFiscale = New System.Windows.Forms.Label
        Me._lblChiusuraFiscale = New System.Windows.Forms.Label
        Me._bnChiusuraFiscale = New System.Windows.Forms.Button
        Me._gbNonFiscale = New System.Windows.Forms.GroupBox
        Me._chkCNFOrdinaria = New System.Windows.Forms.CheckBox
        Me._chkCNFSemplificata = New System.Windows.Forms.CheckBox
        Me._lblTestoNonFiscale = New System.Windows.Forms.Label
        Me._lblNonFiscale = New System.Windows.Forms.Label
        Me._bnNonFiscale = New System.Windows.Forms.Button
        Me._txt1E = New System.Windows.Forms.TextBox
        Me._txtTot = New System.Windows.Forms.TextBox
        Me._lbl500E = New System.Windows.Forms.Label
        Me._lbl200E = New System.Windows.Forms.Label
        Me._lbl100E = New System.Windows.Forms.Label
        Me._lbl50E = New System.Windows.Forms.Label
        Me._lbl10E = New System.Windows.Forms.Label
        Me._lbl20E = New System.Windows.Forms.Label
        Me._lbl5E = New System.Windows.Forms.Label
        Me._lbl2E = New System.Windows.Forms.Label
        Me._lbl02E = New System.Windows.Forms.Label
        Me._lbl05E = New System.Windows.Forms.Label
        Me._lbl005E = New System.Windows.Forms.Label
        Me._lbl002E = New System.Windows.Forms.Label
        Me._lbl001E = New System.Windows.Forms.Label
        Me._lbl01E = New System.Windows.Forms.Label
        Me._lblTotBanconote = New System.Windows.Forms.Label
        Me._lblTotMonete = New System.Windows.Forms.Label
        Me._lblTotFondo = New System.Windows.Forms.Label
        Me._txt01E = New System.Windows.Forms.TextBox
        Me._txtTotBanconote = New System.Windows.Forms.TextBox
        Me._lbl1E = New System.Windows.Forms.Label
        Me._txt001E = New System.Windows.Forms.TextBox
        Me._txt002E = New System.Windows.Forms.TextBox
        Me._txt005E = New System.Windows.Forms.TextBox
        Me._txt02E = New System.Windows.Forms.TextBox
        Me._txt05E = New System.Windows.Forms.TextBox
        Me._gbCassa = New System.Windows.Forms.GroupBox
        Me._txtFondoCassa = New System.Windows.Forms.TextBox
        Me._lbl_fondocassa = New System.Windows.Forms.Label
        Me._txtTotMonete = New System.Windows.Forms.TextBox
        Me._txt200E = New System.Windows.Forms.TextBox
        Me._txt100E = New System.Windows.Forms.TextBox
        Me._txt5E = New System.Windows.Forms.TextBox
        Me._txt20E = New System.Windows.Forms.TextBox
        Me._txt2E = New System.Windows.Forms.TextBox
        Me._txt10E = New System.Windows.Forms.TextBox
        Me._txt50E = New System.Windows.Forms.TextBox
        Me._txt500E = New System.Windows.Forms.TextBox
        Me._chk_tastierino = New System.Windows.Forms.CheckBox
        Me._gbFiscale.SuspendLayout()
        Me._gbNonFiscale.SuspendLayout()
        Me._gbCassa.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnVendita
        '
        Me._bnVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnVendita.Location = New System.Drawing.Point(177, 266)
        Me._bnVendita.Name = "_bnVendita"
        Me._bnVendita.Size = New System.Drawing.Size(200, 32)
        Me._bnVendita.TabIndex = 20
        Me._bnVendita.Text = "TORNA IN VENDITA"
        Me._bnVendita.UseVisualStyleBackColor = False
        '
        '_gbFiscale
        '
        Me._gbFiscale.Controls.Add(Me._chkCFOrdinaria)
        Me._gbFiscale.Controls.Add(Me._chkCFSemplificata)
        Me._gbFiscale.Controls.Add(Me._lblTestoFiscale)
        Me._gbFiscale.Controls.Add(Me._lblChiusuraFiscale)
        Me._gbFiscale.Controls.Add(Me._bnChiusuraFiscale)
        Me._gbFiscale.Location = New System.Drawing.Point(295, 145)
        Me._gbFiscale.Name = "_gbFiscale"
        Me._gbFiscale.Size = New System.Drawing.Size(245, 110)
        Me._gbFiscale.TabIndex = 14
        Me._gbFiscale.TabStop = False
        '
        '_chkCFOrdinaria
        '
        Me._chkCFOrdinaria.AutoSize = True
        Me._chkCFOrdinaria.Location = New System.Drawing.Point(142, 30)
        Me._chkCFOrdinaria.Name = "_chkCFOrdinaria"
        Me._chkCFOrdinaria.Size = New System.Drawing.Size(68, 17)
        Me._chkCFOrdinaria.TabIndex = 22
        Me._chkCFOrdinaria.Text = "Ordinaria"
        Me._chkCFOrdinaria.UseVisualStyleBackColor = True
        '
        '_chkCFSemplificata
        '
        Me._chkCFSemplificata.AutoSize = True
        Me._chkCFSemplificata.Location = New System.Drawing.Point(142, 12)
        Me._chkCFSemplificata.Name = "_chkCFSemplificata"
        Me._chkCFSemplificata.Size = New System.Drawing.Size(83, 17)
        Me._chkCFSemplificata.TabIndex = 21
        Me._chkCFSemplificata.Text = "Semplificata"
        Me._chkCFSemplificata.UseVisualStyleBackColor = True
        '
        '_lblTestoFiscale
        '
        Me._lblTestoFiscale.Location = New System.Drawing.Point(95, 50)
        Me._lblTestoFiscale.Name = "_lblTestoFiscale"
        Me._lblTestoFiscale.Size = New System.Drawing.Size(144, 50)
        Me._lblTestoFiscale.TabIndex = 17
        Me._lblTestoFiscale.Text = "Chiusura Fiscale  e Rapporto non Fiscale dei Reparti "
        '
        '_lblChiusuraFiscale
        '
        Me._lblChiusuraFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblChiusuraFiscale.Location = New System.Drawing.Point(10, 17)
        Me._lblChiusuraFiscale.Name = "_lblChiusuraFiscale"
        Me._lblChiusuraFiscale.Size = New System.Drawing.Size(100, 23)
        Me._lblChiusuraFiscale.TabIndex = 15
        Me._lblChiusuraFiscale.Text = "Chiusura Fiscale"
        '
        '_bnChiusuraFiscale
        '
        Me._bnChiusuraFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnChiusuraFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnChiusuraFiscale.ForeColor = System.Drawing.Color.Black
        Me._bnChiusuraFiscale.Location = New System.Drawing.Point(12, 51)
        Me._bnChiusuraFiscale.Name = "_bnChiusuraFiscale"
        Me._bnChiusuraFiscale.Size = New System.Drawing.Size(70, 50)
        Me._bnChiusuraFiscale.TabIndex = 16
        Me._bnChiusuraFiscale.Text = "C. F."
        Me._bnChiusuraFiscale.UseVisualStyleBackColor = False
        '
        '_gbNonFiscale
        '
        Me._gbNonFiscale.Controls.Add(Me._chkCNFOrdinaria)
        Me._gbNonFiscale.Controls.Add(Me._chkCNFSemplificata)
        Me._gbNonFiscale.Controls.Add(Me._lblTestoNonFiscale)
        Me._gbNonFiscale.Controls.Add(Me._lblNonFiscale)
        Me._gbNonFiscale.Controls.Add(Me._bnNonFiscale)
        Me._gbNonFiscale.Location = New System.Drawing.Point(12, 145)
        Me._gbNonFiscale.Name = "_gbNonFiscale"
        Me._gbNonFiscale.Size = New System.Drawing.Size(245, 110)
        Me._gbNonFiscale.TabIndex = 10
        Me._gbNonFiscale.TabStop = False
        '
        '_chkCNFOrdinaria
        '
        Me._chkCNFOrdinaria.AutoSize = True
        Me._chkCNFOrdinaria.Location = New System.Drawing.Point(138, 30)
        Me._chkCNFOrdinaria.Name = "_chkCNFOrdinaria"
        Me._chkCNFOrdinaria.Size = New System.Drawing.Size(68, 17)
        Me._chkCNFOrdinaria.TabIndex = 20
        Me._chkCNFOrdinaria.Text = "Ordinaria"
        Me._chkCNFOrdinaria.UseVisualStyleBackColor = True
        '
        '_chkCNFSemplificata
        '
        Me._chkCNFSemplificata.AutoSize = True
        Me._chkCNFSemplificata.Location = New System.Drawing.Point(138, 12)
        Me._chkCNFSemplificata.Name = "_chkCNFSemplificata"
        Me._chkCNFSemplificata.Size = New System.Drawing.Size(83, 17)
        Me._chkCNFSemplificata.TabIndex = 19
        Me._chkCNFSemplificata.Text = "Semplificata"
        Me._chkCNFSemplificata.UseVisualStyleBackColor = True
        '
        '_lblTestoNonFiscale
        '
        Me._lblTestoNonFiscale.Location = New System.Drawing.Point(95, 50)
        Me._lblTestoNonFiscale.Name = "_lblTestoNonFiscale"
        Me._lblTestoNonFiscale.Size = New System.Drawing.Size(146, 52)
        Me._lblTestoNonFiscale.TabIndex = 13
        Me._lblTestoNonFiscale.Text = "Rapporto non Fiscale dei Reparti  del Registratore di Cassa"
        '
        '_lblNonFiscale
        '
        Me._lblNonFiscale.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblNonFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNonFiscale.Location = New System.Drawing.Point(10, 17)
        Me._lblNonFiscale.Name = "_lblNonFiscale"
        Me._lblNonFiscale.Size = New System.Drawing.Size(89, 32)
        Me._lblNonFiscale.TabIndex = 11
        Me._lblNonFiscale.Text = "Chiusura Non Fiscale"
        '
        '_bnNonFiscale
        '
        Me._bnNonFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnNonFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnNonFiscale.ForeColor = System.Drawing.Color.Black
        Me._bnNonFiscale.Location = New System.Drawing.Point(12, 51)
        Me._bnNonFiscale.Name = "_bnNonFiscale"
        Me._bnNonFiscale.Size = New System.Drawing.Size(70, 50)
        Me._bnNonFiscale.TabIndex = 12
        Me._bnNonFiscale.Text = "N. F."
        Me._bnNonFiscale.UseVisualStyleBackColor = False
        '
        '_txt1E
        '
        Me._txt1E.ForeColor = System.Drawing.Color.Black
        Me._txt1E.Location = New System.Drawing.Point(48, 88)
        Me._txt1E.Name = "_txt1E"
        Me._txt1E.Size = New System.Drawing.Size(30, 20)
        Me._txt1E.TabIndex = 78
        '
        '_txtTot
        '
        Me._txtTot.ForeColor = System.Drawing.Color.Black
        Me._txtTot.Location = New System.Drawing.Point(417, 88)
        Me._txtTot.Name = "_txtTot"
        Me._txtTot.ReadOnly = True
        Me._txtTot.Size = New System.Drawing.Size(100, 20)
        Me._txtTot.TabIndex = 96
        Me._txtTot.Text = "0"
        '
        '_lbl500E
        '
        Me._lbl500E.AutoSize = True
        Me._lbl500E.Location = New System.Drawing.Point(10, 29)
        Me._lbl500E.Name = "_lbl500E"
        Me._lbl500E.Size = New System.Drawing.Size(34, 13)
        Me._lbl500E.TabIndex = 61
        Me._lbl500E.Text = "500 €"
        '
        '_lbl200E
        '
        Me._lbl200E.AutoSize = True
        Me._lbl200E.Location = New System.Drawing.Point(46, 29)
        Me._lbl200E.Name = "_lbl200E"
        Me._lbl200E.Size = New System.Drawing.Size(34, 13)
        Me._lbl200E.TabIndex = 63
        Me._lbl200E.Text = "200 €"
        '
        '_lbl100E
        '
        Me._lbl100E.AutoSize = True
        Me._lbl100E.Location = New System.Drawing.Point(82, 29)
        Me._lbl100E.Name = "_lbl100E"
        Me._lbl100E.Size = New System.Drawing.Size(34, 13)
        Me._lbl100E.TabIndex = 65
        Me._lbl100E.Text = "100 €"
        '
        '_lbl50E
        '
        Me._lbl50E.AutoSize = True
        Me._lbl50E.Location = New System.Drawing.Point(118, 29)
        Me._lbl50E.Name = "_lbl50E"
        Me._lbl50E.Size = New System.Drawing.Size(28, 13)
        Me._lbl50E.TabIndex = 67
        Me._lbl50E.Text = "50 €"
        '
        '_lbl10E
        '
        Me._lbl10E.AutoSize = True
        Me._lbl10E.Location = New System.Drawing.Point(190, 29)
        Me._lbl10E.Name = "_lbl10E"
        Me._lbl10E.Size = New System.Drawing.Size(28, 13)
        Me._lbl10E.TabIndex = 71
        Me._lbl10E.Text = "10 €"
        '
        '_lbl20E
        '
        Me._lbl20E.AutoSize = True
        Me._lbl20E.Location = New System.Drawing.Point(154, 29)
        Me._lbl20E.Name = "_lbl20E"
        Me._lbl20E.Size = New System.Drawing.Size(28, 13)
        Me._lbl20E.TabIndex = 69
        Me._lbl20E.Text = "20 €"
        '
        '_lbl5E
        '
        Me._lbl5E.AutoSize = True
        Me._lbl5E.Location = New System.Drawing.Point(226, 29)
        Me._lbl5E.Name = "_lbl5E"
        Me._lbl5E.Size = New System.Drawing.Size(22, 13)
        Me._lbl5E.TabIndex = 73
        Me._lbl5E.Text = "5 €"
        '
        '_lbl2E
        '
        Me._lbl2E.AutoSize = True
        Me._lbl2E.ForeColor = System.Drawing.Color.White
        Me._lbl2E.Location = New System.Drawing.Point(10, 71)
        Me._lbl2E.Name = "_lbl2E"
        Me._lbl2E.Size = New System.Drawing.Size(22, 13)
        Me._lbl2E.TabIndex = 75
        Me._lbl2E.Text = "2 €"
        '
        '_lbl02E
        '
        Me._lbl02E.AutoSize = True
        Me._lbl02E.Location = New System.Drawing.Point(118, 71)
        Me._lbl02E.Name = "_lbl02E"
        Me._lbl02E.Size = New System.Drawing.Size(37, 13)
        Me._lbl02E.TabIndex = 81
        Me._lbl02E.Text = "0.20 €"
        '
        '_lbl05E
        '
        Me._lbl05E.AutoSize = True
        Me._lbl05E.Location = New System.Drawing.Point(82, 71)
        Me._lbl05E.Name = "_lbl05E"
        Me._lbl05E.Size = New System.Drawing.Size(37, 13)
        Me._lbl05E.TabIndex = 79
        Me._lbl05E.Text = "0.50 €"
        '
        '_lbl005E
        '
        Me._lbl005E.AutoSize = True
        Me._lbl005E.Location = New System.Drawing.Point(190, 71)
        Me._lbl005E.Name = "_lbl005E"
        Me._lbl005E.Size = New System.Drawing.Size(37, 13)
        Me._lbl005E.TabIndex = 85
        Me._lbl005E.Text = "0.05 €"
        '
        '_lbl002E
        '
        Me._lbl002E.AutoSize = True
        Me._lbl002E.Location = New System.Drawing.Point(226, 71)
        Me._lbl002E.Name = "_lbl002E"
        Me._lbl002E.Size = New System.Drawing.Size(34, 13)
        Me._lbl002E.TabIndex = 87
        Me._lbl002E.Text = "0.02€"
        '
        '_lbl001E
        '
        Me._lbl001E.AutoSize = True
        Me._lbl001E.Location = New System.Drawing.Point(262, 71)
        Me._lbl001E.Name = "_lbl001E"
        Me._lbl001E.Size = New System.Drawing.Size(37, 13)
        Me._lbl001E.TabIndex = 89
        Me._lbl001E.Text = "0.01 €"
        '
        '_lbl01E
        '
        Me._lbl01E.AutoSize = True
        Me._lbl01E.Location = New System.Drawing.Point(154, 71)
        Me._lbl01E.Name = "_lbl01E"
        Me._lbl01E.Size = New System.Drawing.Size(37, 13)
        Me._lbl01E.TabIndex = 83
        Me._lbl01E.Text = "0.10 €"
        '
        '_lblTotBanconote
        '
        Me._lblTotBanconote.Location = New System.Drawing.Point(309, 29)
        Me._lblTotBanconote.Name = "_lblTotBanconote"
        Me._lblTotBanconote.Size = New System.Drawing.Size(100, 20)
        Me._lblTotBanconote.TabIndex = 91
        Me._lblTotBanconote.Text = "Totale Banconote"
        '
        '_lblTotMonete
        '
        Me._lblTotMonete.Location = New System.Drawing.Point(309, 71)
        Me._lblTotMonete.Name = "_lblTotMonete"
        Me._lblTotMonete.Size = New System.Drawing.Size(100, 20)
        Me._lblTotMonete.TabIndex = 93
        Me._lblTotMonete.Text = "Totale Monete"
        '
        '_lblTotFondo
        '
        Me._lblTotFondo.Location = New System.Drawing.Point(415, 71)
        Me._lblTotFondo.Name = "_lblTotFondo"
        Me._lblTotFondo.Size = New System.Drawing.Size(110, 20)
        Me._lblTotFondo.TabIndex = 95
        Me._lblTotFondo.Text = "Totale Cassetto"
        '
        '_txt01E
        '
        Me._txt01E.ForeColor = System.Drawing.Color.Black
        Me._txt01E.Location = New System.Drawing.Point(156, 88)
        Me._txt01E.Name = "_txt01E"
        Me._txt01E.Size = New System.Drawing.Size(30, 20)
        Me._txt01E.TabIndex = 84
        '
        '_txtTotBanconote
        '
        Me._txtTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._txtTotBanconote.Location = New System.Drawing.Point(311, 46)
        Me._txtTotBanconote.Name = "_txtTotBanconote"
        Me._txtTotBanconote.ReadOnly = True
        Me._txtTotBanconote.Size = New System.Drawing.Size(100, 20)
        Me._txtTotBanconote.TabIndex = 92
        '
        '_lbl1E
        '
        Me._lbl1E.AutoSize = True
        Me._lbl1E.ForeColor = System.Drawing.Color.White
        Me._lbl1E.Location = New System.Drawing.Point(46, 71)
        Me._lbl1E.Name = "_lbl1E"
        Me._lbl1E.Size = New System.Drawing.Size(22, 13)
        Me._lbl1E.TabIndex = 77
        Me._lbl1E.Text = "1 €"
        '
        '_txt001E
        '
        Me._txt001E.ForeColor = System.Drawing.Color.Black
        Me._txt001E.Location = New System.Drawing.Point(264, 88)
        Me._txt001E.Name = "_txt001E"
        Me._txt001E.Size = New System.Drawing.Size(30, 20)
        Me._txt001E.TabIndex = 90
        '
        '_txt002E
        '
        Me._txt002E.ForeColor = System.Drawing.Color.Black
        Me._txt002E.Location = New System.Drawing.Point(228, 88)
        Me._txt002E.Name = "_txt002E"
        Me._txt002E.Size = New System.Drawing.Size(30, 20)
        Me._txt002E.TabIndex = 88
        '
        '_txt005E
        '
        Me._txt005E.ForeColor = System.Drawing.Color.Black
        Me._txt005E.Location = New System.Drawing.Point(192, 88)
        Me._txt005E.Name = "_txt005E"
        Me._txt005E.Size = New System.Drawing.Size(30, 20)
        Me._txt005E.TabIndex = 86
        '
        '_txt02E
        '
        Me._txt02E.ForeColor = System.Drawing.Color.Black
        Me._txt02E.Location = New System.Drawing.Point(120, 88)
        Me._txt02E.Name = "_txt02E"
        Me._txt02E.Size = New System.Drawing.Size(30, 20)
        Me._txt02E.TabIndex = 82
        '
        '_txt05E
        '
        Me._txt05E.ForeColor = System.Drawing.Color.Black
        Me._txt05E.Location = New System.Drawing.Point(84, 88)
        Me._txt05E.Name = "_txt05E"
        Me._txt05E.Size = New System.Drawing.Size(30, 20)
        Me._txt05E.TabIndex = 80
        '
        '_gbCassa
        '
        Me._gbCassa.Controls.Add(Me._txtFondoCassa)
        Me._gbCassa.Controls.Add(Me._lbl_fondocassa)
        Me._gbCassa.Controls.Add(Me._txt1E)
        Me._gbCassa.Controls.Add(Me._txtTot)
        Me._gbCassa.Controls.Add(Me._txtTotMonete)
        Me._gbCassa.Controls.Add(Me._txt01E)
        Me._gbCassa.Controls.Add(Me._txtTotBanconote)
        Me._gbCassa.Controls.Add(Me._lbl1E)
        Me._gbCassa.Controls.Add(Me._txt001E)
        Me._gbCassa.Controls.Add(Me._txt002E)
        Me._gbCassa.Controls.Add(Me._txt005E)
        Me._gbCassa.Controls.Add(Me._txt02E)
        Me._gbCassa.Controls.Add(Me._txt05E)
        Me._gbCassa.Controls.Add(Me._txt200E)
        Me._gbCassa.Controls.Add(Me._txt100E)
        Me._gbCassa.Controls.Add(Me._txt5E)
        Me._gbCassa.Controls.Add(Me._txt20E)
        Me._gbCassa.Controls.Add(Me._txt2E)
        Me._gbCassa.Controls.Add(Me._txt10E)
        Me._gbCassa.Controls.Add(Me._txt50E)
        Me._gbCassa.Controls.Add(Me._txt500E)
        Me._gbCassa.Controls.Add(Me._lbl500E)
        Me._gbCassa.Controls.Add(Me._lbl200E)
        Me._gbCassa.Controls.Add(Me._lbl100E)
        Me._gbCassa.Controls.Add(Me._lbl50E)
        Me._gbCassa.Controls.Add(Me._lbl10E)
        Me._gbCassa.Controls.Add(Me._lbl20E)
        Me._gbCassa.Controls.Add(Me._lbl5E)
        Me._gbCassa.Controls.Add(Me._lbl2E)
        Me._gbCassa.Controls.Add(Me._lbl02E)
        Me._gbCassa.Controls.Add(Me._lbl05E)
        Me._gbCassa.Controls.Add(Me._lbl005E)
        Me._gbCassa.Controls.Add(Me._lbl002E)
        Me._gbCassa.Controls.Add(Me._lbl001E)
        Me._gbCassa.Controls.Add(Me._lbl01E)
        Me._gbCassa.Controls.Add(Me._lblTotBanconote)
        Me._gbCassa.Controls.Add(Me._lblTotMonete)
        Me._gbCassa.Controls.Add(Me._lblTotFondo)
        Me._gbCassa.ForeColor = System.Drawing.Color.White
        Me._gbCassa.Location = New System.Drawing.Point(12, 12)
        Me._gbCassa.Name = "_gbCassa"
        Me._gbCassa.Size = New System.Drawing.Size(528, 127)
        Me._gbCassa.TabIndex = 61
        Me._gbCassa.TabStop = False
        Me._gbCassa.Text = "Conteggio Cassetto Fine Turno"
        '
        '_txtFondoCassa
        '
        Me._txtFondoCassa.ForeColor = System.Drawing.Color.Black
        Me._txtFondoCassa.Location = New System.Drawing.Point(416, 46)
        Me._txtFondoCassa.Name = "_txtFondoCassa"
        Me._txtFondoCassa.ReadOnly = True
        Me._txtFondoCassa.Size = New System.Drawing.Size(100, 20)
        Me._txtFondoCassa.TabIndex = 99
        Me._txtFondoCassa.Text = "0"
        '
        '_lbl_fondocassa
        '
        Me._lbl_fondocassa.Location = New System.Drawing.Point(414, 29)
        Me._lbl_fondocassa.Name = "_lbl_fondocassa"
        Me._lbl_fondocassa.Size = New System.Drawing.Size(110, 20)
        Me._lbl_fondocassa.TabIndex = 98
        Me._lbl_fondocassa.Text = "Fondo Cassa"
        '
        '_txtTotMonete
        '
        Me._txtTotMonete.ForeColor = System.Drawing.Color.Black
        Me._txtTotMonete.Location = New System.Drawing.Point(311, 88)
        Me._txtTotMonete.Name = "_txtTotMonete"
        Me._txtTotMonete.ReadOnly = True
        Me._txtTotMonete.Size = New System.Drawing.Size(100, 20)
        Me._txtTotMonete.TabIndex = 94
        '
        '_txt200E
        '
        Me._txt200E.ForeColor = System.Drawing.Color.Black
        Me._txt200E.Location = New System.Drawing.Point(48, 46)
        Me._txt200E.Name = "_txt200E"
        Me._txt200E.Size = New System.Drawing.Size(30, 20)
        Me._txt200E.TabIndex = 64
        '
        '_txt100E
        '
        Me._txt100E.ForeColor = System.Drawing.Color.Black
        Me._txt100E.Location = New System.Drawing.Point(84, 46)
        Me._txt100E.Name = "_txt100E"
        Me._txt100E.Size = New System.Drawing.Size(30, 20)
        Me._txt100E.TabIndex = 66
        '
        '_txt5E
        '
        Me._txt5E.ForeColor = System.Drawing.Color.Black
        Me._txt5E.Location = New System.Drawing.Point(228, 46)
        Me._txt5E.Name = "_txt5E"
        Me._txt5E.Size = New System.Drawing.Size(30, 20)
        Me._txt5E.TabIndex = 74
        '
        '_txt20E
        '
        Me._txt20E.ForeColor = System.Drawing.Color.Black
        Me._txt20E.Location = New System.Drawing.Point(156, 46)
        Me._txt20E.Name = "_txt20E"
        Me._txt20E.Size = New System.Drawing.Size(30, 20)
        Me._txt20E.TabIndex = 70
        '
        '_txt2E
        '
        Me._txt2E.ForeColor = System.Drawing.Color.Black
        Me._txt2E.Location = New System.Drawing.Point(12, 88)
        Me._txt2E.Name = "_txt2E"
        Me._txt2E.Size = New System.Drawing.Size(30, 20)
        Me._txt2E.TabIndex = 76
        '
        '_txt10E
        '
        Me._txt10E.ForeColor = System.Drawing.Color.Black
        Me._txt10E.Location = New System.Drawing.Point(192, 46)
        Me._txt10E.Name = "_txt10E"
        Me._txt10E.Size = New System.Drawing.Size(30, 20)
        Me._txt10E.TabIndex = 72
        '
        '_txt50E
        '
        Me._txt50E.ForeColor = System.Drawing.Color.Black
        Me._txt50E.Location = New System.Drawing.Point(120, 46)
        Me._txt50E.Name = "_txt50E"
        Me._txt50E.Size = New System.Drawing.Size(30, 20)
        Me._txt50E.TabIndex = 68
        '
        '_txt500E
        '
        Me._txt500E.ForeColor = System.Drawing.Color.Black
        Me._txt500E.Location = New System.Drawing.Point(12, 46)
        Me._txt500E.Name = "_txt500E"
        Me._txt500E.Size = New System.Drawing.Size(30, 20)
        Me._txt500E.TabIndex = 62
        '
        '_chk_tastierino
        '
        Me._chk_tastierino.AutoSize = True
        Me._chk_tastierino.Checked = True
        Me._chk_tastierino.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_tastierino.Location = New System.Drawing.Point(437, 278)
        Me._chk_tastierino.Name = "_chk_tastierino"
        Me._chk_tastierino.Size = New System.Drawing.Size(103, 17)
        Me._chk_tastierino.TabIndex = 97
        Me._chk_tastierino.Text = "Tastiera a Video"
        Me._chk_tastierino.UseVisualStyleBackColor = True
        '
        'B014_FunzioniDispositivi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(551, 307)
        Me.Controls.Add(Me._gbCassa)
        Me.Controls.Add(Me._gbFiscale)
        Me.Controls.Add(Me._chk_tastierino)
        Me.Controls.Add(Me._bnVendita)
        Me.Controls.Add(Me._gbNonFiscale)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B014_FunzioniDispositivi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbFiscale.ResumeLayout(False)
        Me._gbFiscale.PerformLayout()
        Me._gbNonFiscale.ResumeLayout(False)
        Me._gbNonFiscale.PerformLayout()
        Me._gbCassa.ResumeLayout(False)
        Me._gbCassa.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnVendita As System.Windows.Forms.Button
    Friend WithEvents _gbFiscale As System.Windows.Forms.GroupBox
    Friend WithEvents _chkCFOrdinaria As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCFSemplificata As System.Windows.Forms.CheckBox
    Friend WithEvents _lblTestoFiscale As System.Windows.Forms.Label
    Friend WithEvents _lblChiusuraFiscale As System.Windows.Forms.Label
    Friend WithEvents _bnChiusuraFiscale As System.Windows.Forms.Button
    Friend WithEvents _gbNonFiscale As System.Windows.Forms.GroupBox
    Friend WithEvents _chkCNFOrdinaria As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCNFSemplificata As System.Windows.Forms.CheckBox
    Friend WithEvents _lblTestoNonFiscale As System.Windows.Forms.Label
    Friend WithEvents _lblNonFiscale As System.Windows.Forms.Label
    Friend WithEvents _bnNonFiscale As System.Windows.Forms.Button
    Friend WithEvents _txt1E As System.Windows.Forms.TextBox
    Friend WithEvents _txtTot As System.Windows.Forms.TextBox
    Friend WithEvents _lbl500E As System.Windows.Forms.Label
    Friend WithEvents _lbl200E As System.Windows.Forms.Label
    Friend WithEvents _lbl100E As System.Windows.Forms.Label
    Friend WithEvents _lbl50E As System.Windows.Forms.Label
    Friend WithEvents _lbl10E As System.Windows.Forms.Label
    Friend WithEvents _lbl20E As System.Windows.Forms.Label
    Friend WithEvents _lbl5E As System.Windows.Forms.Label
    Friend WithEvents _lbl2E As System.Windows.Forms.Label
    Friend WithEvents _lbl02E As System.Windows.Forms.Label
    Friend WithEvents _lbl05E As System.Windows.Forms.Label
    Friend WithEvents _lbl005E As System.Windows.Forms.Label
    Friend WithEvents _lbl002E As System.Windows.Forms.Label
    Friend WithEvents _lbl001E As System.Windows.Forms.Label
    Friend WithEvents _lbl01E As System.Windows.Forms.Label
    Friend WithEvents _lblTotBanconote As System.Windows.Forms.Label
    Friend WithEvents _lblTotMonete As System.Windows.Forms.Label
    Friend WithEvents _lblTotFondo As System.Windows.Forms.Label
    Friend WithEvents _txt01E As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotBanconote As System.Windows.Forms.TextBox
    Friend WithEvents _lbl1E As System.Windows.Forms.Label
    Friend WithEvents _txt001E As System.Windows.Forms.TextBox
    Friend WithEvents _txt002E As System.Windows.Forms.TextBox
    Friend WithEvents _txt005E As System.Windows.Forms.TextBox
    Friend WithEvents _txt02E As System.Windows.Forms.TextBox
    Friend WithEvents _txt05E As System.Windows.Forms.TextBox
    Friend WithEvents _gbCassa As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotMonete As System.Windows.Forms.TextBox
    Friend WithEvents _txt200E As System.Windows.Forms.TextBox
    Friend WithEvents _txt100E As System.Windows.Forms.TextBox
    Friend WithEvents _txt5E As System.Windows.Forms.TextBox
    Friend WithEvents _txt20E As System.Windows.Forms.TextBox
    Friend WithEvents _txt2E As System.Windows.Forms.TextBox
    Friend WithEvents _txt10E As System.Windows.Forms.TextBox
    Friend WithEvents _txt50E As System.Windows.Forms.TextBox
    Friend WithEvents _txt500E As System.Windows.Forms.TextBox
    Friend WithEvents _chk_tastierino As System.Windows.Forms.CheckBox
    Friend WithEvents _txtFondoCassa As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_fondocassa As System.Windows.Forms.Label
End Class
