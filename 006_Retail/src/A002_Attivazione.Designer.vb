<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A002_Attivazione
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._bnAttivazioneInternet = New System.Windows.Forms.Button
        Me._lblHelp = New System.Windows.Forms.Label
        Me._txtHelp = New System.Windows.Forms.Label
        Me._bnAttivazioneTelefonica = New System.Windows.Forms.Button
        Me._bnAttivazioneDaFile = New System.Windows.Forms.Button
        Me._bnCreazioneChiaveRichiesta = New System.Windows.Forms.Button
        Me._grbCodicePostazione = New System.Windows.Forms.GroupBox
        Me._txtRF = New System.Windows.Forms.Label
        Me._txtRE = New System.Windows.Forms.Label
        Me._txtRD = New System.Windows.Forms.Label
        Me._txtRC = New System.Windows.Forms.Label
        Me._txtRB = New System.Windows.Forms.Label
        Me._txtRA = New System.Windows.Forms.Label
        Me._lblRF = New System.Windows.Forms.Label
        Me._lblRB = New System.Windows.Forms.Label
        Me._lblRE = New System.Windows.Forms.Label
        Me._lblRD = New System.Windows.Forms.Label
        Me._lblRC = New System.Windows.Forms.Label
        Me._lblRA = New System.Windows.Forms.Label
        Me._grbCodiceSblocco = New System.Windows.Forms.GroupBox
        Me._txtKG = New System.Windows.Forms.TextBox
        Me._lblKG = New System.Windows.Forms.Label
        Me._txtKF = New System.Windows.Forms.TextBox
        Me._txtKE = New System.Windows.Forms.TextBox
        Me._txtKD = New System.Windows.Forms.TextBox
        Me._txtKC = New System.Windows.Forms.TextBox
        Me._txtKB = New System.Windows.Forms.TextBox
        Me._txtKA = New System.Windows.Forms.TextBox
        Me._lblKF = New System.Windows.Forms.Label
        Me._lblKE = New System.Windows.Forms.Label
        Me._lblKD = New System.Windows.Forms.Label
        Me._lblKC = New System.Windows.Forms.Label
        Me._lblKB = New System.Windows.Forms.Label
        Me._lblKA = New System.Windows.Forms.Label
        Me._grbDatiCliente = New System.Windows.Forms.GroupBox
        Me._txtCAP = New System.Windows.Forms.TextBox
        Me._txtProvincia = New System.Windows.Forms.TextBox
        Me._txtCodiceFiscale = New System.Windows.Forms.TextBox
        Me._txtCitta = New System.Windows.Forms.TextBox
        Me._txtIndirizzo = New System.Windows.Forms.TextBox
        Me._txtPartitaIVA = New System.Windows.Forms.TextBox
        Me._txtRagioneSociale = New System.Windows.Forms.TextBox
        Me._lblPartitaIVA = New System.Windows.Forms.Label
        Me._lblCAP = New System.Windows.Forms.Label
        Me._lblProvincia = New System.Windows.Forms.Label
        Me._lblCodiceFiscale = New System.Windows.Forms.Label
        Me._lblCitta = New System.Windows.Forms.Label
        Me._lblIndirizzo = New System.Windows.Forms.Label
        Me._lblRagioneSociale = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnConferma = New System.Windows.Forms.Button
        Me._ofdChiave = New System.Windows.Forms.OpenFileDialog
        Me._grbCodicePostazione.SuspendLayout()
        Me._grbCodiceSblocco.SuspendLayout()
        Me._grbDatiCliente.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnAttivazioneInternet
        '
        Me._bnAttivazioneInternet.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAttivazioneInternet.ForeColor = System.Drawing.Color.White
        Me._bnAttivazioneInternet.Location = New System.Drawing.Point(58, 308)
        Me._bnAttivazioneInternet.Name = "_bnAttivazioneInternet"
        Me._bnAttivazioneInternet.Size = New System.Drawing.Size(245, 34)
        Me._bnAttivazioneInternet.TabIndex = 14
        Me._bnAttivazioneInternet.Text = "ATTIVAZIONE INTERNET"
        Me._bnAttivazioneInternet.UseVisualStyleBackColor = False
        '
        '_lblHelp
        '
        Me._lblHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHelp.Location = New System.Drawing.Point(262, 480)
        Me._lblHelp.Name = "_lblHelp"
        Me._lblHelp.Size = New System.Drawing.Size(339, 16)
        Me._lblHelp.TabIndex = 19
        Me._lblHelp.Text = "Blocco A"
        Me._lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtHelp
        '
        Me._txtHelp.BackColor = System.Drawing.SystemColors.Window
        Me._txtHelp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtHelp.Location = New System.Drawing.Point(263, 503)
        Me._txtHelp.Name = "_txtHelp"
        Me._txtHelp.Size = New System.Drawing.Size(336, 57)
        Me._txtHelp.TabIndex = 20
        Me._txtHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bnAttivazioneTelefonica
        '
        Me._bnAttivazioneTelefonica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAttivazioneTelefonica.ForeColor = System.Drawing.Color.White
        Me._bnAttivazioneTelefonica.Location = New System.Drawing.Point(309, 308)
        Me._bnAttivazioneTelefonica.Name = "_bnAttivazioneTelefonica"
        Me._bnAttivazioneTelefonica.Size = New System.Drawing.Size(245, 34)
        Me._bnAttivazioneTelefonica.TabIndex = 15
        Me._bnAttivazioneTelefonica.Text = "ATTIVAZIONE TELEFONICA"
        Me._bnAttivazioneTelefonica.UseVisualStyleBackColor = False
        '
        '_bnAttivazioneDaFile
        '
        Me._bnAttivazioneDaFile.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAttivazioneDaFile.ForeColor = System.Drawing.Color.White
        Me._bnAttivazioneDaFile.Location = New System.Drawing.Point(560, 308)
        Me._bnAttivazioneDaFile.Name = "_bnAttivazioneDaFile"
        Me._bnAttivazioneDaFile.Size = New System.Drawing.Size(245, 34)
        Me._bnAttivazioneDaFile.TabIndex = 16
        Me._bnAttivazioneDaFile.Text = "ATTIVAZIONE  DA FILE"
        Me._bnAttivazioneDaFile.UseVisualStyleBackColor = False
        '
        '_bnCreazioneChiaveRichiesta
        '
        Me._bnCreazioneChiaveRichiesta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCreazioneChiaveRichiesta.ForeColor = System.Drawing.Color.White
        Me._bnCreazioneChiaveRichiesta.Location = New System.Drawing.Point(268, 140)
        Me._bnCreazioneChiaveRichiesta.Name = "_bnCreazioneChiaveRichiesta"
        Me._bnCreazioneChiaveRichiesta.Size = New System.Drawing.Size(326, 34)
        Me._bnCreazioneChiaveRichiesta.TabIndex = 12
        Me._bnCreazioneChiaveRichiesta.Text = "CREA CODICE POSTAZIONE"
        Me._bnCreazioneChiaveRichiesta.UseVisualStyleBackColor = False
        '
        '_grbCodicePostazione
        '
        Me._grbCodicePostazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbCodicePostazione.Controls.Add(Me._txtRF)
        Me._grbCodicePostazione.Controls.Add(Me._txtRE)
        Me._grbCodicePostazione.Controls.Add(Me._txtRD)
        Me._grbCodicePostazione.Controls.Add(Me._txtRC)
        Me._grbCodicePostazione.Controls.Add(Me._txtRB)
        Me._grbCodicePostazione.Controls.Add(Me._txtRA)
        Me._grbCodicePostazione.Controls.Add(Me._lblRF)
        Me._grbCodicePostazione.Controls.Add(Me._lblRB)
        Me._grbCodicePostazione.Controls.Add(Me._lblRE)
        Me._grbCodicePostazione.Controls.Add(Me._lblRD)
        Me._grbCodicePostazione.Controls.Add(Me._lblRC)
        Me._grbCodicePostazione.Controls.Add(Me._lblRA)
        Me._grbCodicePostazione.ForeColor = System.Drawing.Color.White
        Me._grbCodicePostazione.Location = New System.Drawing.Point(12, 180)
        Me._grbCodicePostazione.Name = "_grbCodicePostazione"
        Me._grbCodicePostazione.Size = New System.Drawing.Size(835, 122)
        Me._grbCodicePostazione.TabIndex = 13
        Me._grbCodicePostazione.TabStop = False
        Me._grbCodicePostazione.Text = "Codice Postazione"
        '
        '_txtRF
        '
        Me._txtRF.BackColor = System.Drawing.Color.White
        Me._txtRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtRF.ForeColor = System.Drawing.Color.Black
        Me._txtRF.Location = New System.Drawing.Point(747, 55)
        Me._txtRF.Name = "_txtRF"
        Me._txtRF.Size = New System.Drawing.Size(80, 33)
        Me._txtRF.TabIndex = 11
        Me._txtRF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtRE
        '
        Me._txtRE.BackColor = System.Drawing.Color.White
        Me._txtRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtRE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtRE.ForeColor = System.Drawing.Color.Black
        Me._txtRE.Location = New System.Drawing.Point(599, 55)
        Me._txtRE.Name = "_txtRE"
        Me._txtRE.Size = New System.Drawing.Size(142, 33)
        Me._txtRE.TabIndex = 9
        Me._txtRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtRD
        '
        Me._txtRD.BackColor = System.Drawing.Color.White
        Me._txtRD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtRD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtRD.ForeColor = System.Drawing.Color.Black
        Me._txtRD.Location = New System.Drawing.Point(451, 55)
        Me._txtRD.Name = "_txtRD"
        Me._txtRD.Size = New System.Drawing.Size(142, 33)
        Me._txtRD.TabIndex = 7
        Me._txtRD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtRC
        '
        Me._txtRC.BackColor = System.Drawing.Color.White
        Me._txtRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtRC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtRC.ForeColor = System.Drawing.Color.Black
        Me._txtRC.Location = New System.Drawing.Point(303, 55)
        Me._txtRC.Name = "_txtRC"
        Me._txtRC.Size = New System.Drawing.Size(142, 33)
        Me._txtRC.TabIndex = 5
        Me._txtRC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtRB
        '
        Me._txtRB.BackColor = System.Drawing.Color.White
        Me._txtRB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtRB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtRB.ForeColor = System.Drawing.Color.Black
        Me._txtRB.Location = New System.Drawing.Point(155, 55)
        Me._txtRB.Name = "_txtRB"
        Me._txtRB.Size = New System.Drawing.Size(142, 33)
        Me._txtRB.TabIndex = 3
        Me._txtRB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtRA
        '
        Me._txtRA.BackColor = System.Drawing.Color.White
        Me._txtRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtRA.ForeColor = System.Drawing.Color.Black
        Me._txtRA.Location = New System.Drawing.Point(7, 55)
        Me._txtRA.Name = "_txtRA"
        Me._txtRA.Size = New System.Drawing.Size(142, 33)
        Me._txtRA.TabIndex = 1
        Me._txtRA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRF
        '
        Me._lblRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRF.Location = New System.Drawing.Point(747, 35)
        Me._lblRF.Name = "_lblRF"
        Me._lblRF.Size = New System.Drawing.Size(76, 16)
        Me._lblRF.TabIndex = 10
        Me._lblRF.Text = "Blocco F"
        Me._lblRF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRB
        '
        Me._lblRB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRB.Location = New System.Drawing.Point(155, 35)
        Me._lblRB.Name = "_lblRB"
        Me._lblRB.Size = New System.Drawing.Size(142, 16)
        Me._lblRB.TabIndex = 2
        Me._lblRB.Text = "Blocco B"
        Me._lblRB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRE
        '
        Me._lblRE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRE.Location = New System.Drawing.Point(599, 36)
        Me._lblRE.Name = "_lblRE"
        Me._lblRE.Size = New System.Drawing.Size(142, 16)
        Me._lblRE.TabIndex = 8
        Me._lblRE.Text = "Blocco E"
        Me._lblRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRD
        '
        Me._lblRD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRD.Location = New System.Drawing.Point(451, 35)
        Me._lblRD.Name = "_lblRD"
        Me._lblRD.Size = New System.Drawing.Size(141, 16)
        Me._lblRD.TabIndex = 6
        Me._lblRD.Text = "Blocco D "
        Me._lblRD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRC
        '
        Me._lblRC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRC.Location = New System.Drawing.Point(303, 36)
        Me._lblRC.Name = "_lblRC"
        Me._lblRC.Size = New System.Drawing.Size(142, 16)
        Me._lblRC.TabIndex = 4
        Me._lblRC.Text = "Blocco C"
        Me._lblRC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRA
        '
        Me._lblRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRA.Location = New System.Drawing.Point(7, 36)
        Me._lblRA.Name = "_lblRA"
        Me._lblRA.Size = New System.Drawing.Size(142, 16)
        Me._lblRA.TabIndex = 0
        Me._lblRA.Text = "Blocco A"
        Me._lblRA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_grbCodiceSblocco
        '
        Me._grbCodiceSblocco.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbCodiceSblocco.Controls.Add(Me._txtKG)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKG)
        Me._grbCodiceSblocco.Controls.Add(Me._txtKF)
        Me._grbCodiceSblocco.Controls.Add(Me._txtKE)
        Me._grbCodiceSblocco.Controls.Add(Me._txtKD)
        Me._grbCodiceSblocco.Controls.Add(Me._txtKC)
        Me._grbCodiceSblocco.Controls.Add(Me._txtKB)
        Me._grbCodiceSblocco.Controls.Add(Me._txtKA)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKF)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKE)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKD)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKC)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKB)
        Me._grbCodiceSblocco.Controls.Add(Me._lblKA)
        Me._grbCodiceSblocco.ForeColor = System.Drawing.Color.White
        Me._grbCodiceSblocco.Location = New System.Drawing.Point(13, 348)
        Me._grbCodiceSblocco.Name = "_grbCodiceSblocco"
        Me._grbCodiceSblocco.Size = New System.Drawing.Size(834, 122)
        Me._grbCodiceSblocco.TabIndex = 17
        Me._grbCodiceSblocco.TabStop = False
        Me._grbCodiceSblocco.Text = "Codice Sblocco"
        '
        '_txtKG
        '
        Me._txtKG.BackColor = System.Drawing.Color.White
        Me._txtKG.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtKG.ForeColor = System.Drawing.Color.Black
        Me._txtKG.Location = New System.Drawing.Point(728, 58)
        Me._txtKG.MaxLength = 4
        Me._txtKG.Multiline = True
        Me._txtKG.Name = "_txtKG"
        Me._txtKG.Size = New System.Drawing.Size(56, 25)
        Me._txtKG.TabIndex = 13
        Me._txtKG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblKG
        '
        Me._lblKG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKG.Location = New System.Drawing.Point(726, 39)
        Me._lblKG.Name = "_lblKG"
        Me._lblKG.Size = New System.Drawing.Size(92, 16)
        Me._lblKG.TabIndex = 12
        Me._lblKG.Text = "Blocco G"
        Me._lblKG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtKF
        '
        Me._txtKF.BackColor = System.Drawing.Color.White
        Me._txtKF.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtKF.ForeColor = System.Drawing.Color.Black
        Me._txtKF.Location = New System.Drawing.Point(608, 58)
        Me._txtKF.Multiline = True
        Me._txtKF.Name = "_txtKF"
        Me._txtKF.Size = New System.Drawing.Size(114, 25)
        Me._txtKF.TabIndex = 11
        Me._txtKF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtKE
        '
        Me._txtKE.BackColor = System.Drawing.Color.White
        Me._txtKE.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtKE.ForeColor = System.Drawing.Color.Black
        Me._txtKE.Location = New System.Drawing.Point(488, 58)
        Me._txtKE.Multiline = True
        Me._txtKE.Name = "_txtKE"
        Me._txtKE.Size = New System.Drawing.Size(114, 25)
        Me._txtKE.TabIndex = 9
        Me._txtKE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtKD
        '
        Me._txtKD.BackColor = System.Drawing.Color.White
        Me._txtKD.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtKD.ForeColor = System.Drawing.Color.Black
        Me._txtKD.Location = New System.Drawing.Point(368, 58)
        Me._txtKD.Multiline = True
        Me._txtKD.Name = "_txtKD"
        Me._txtKD.Size = New System.Drawing.Size(114, 25)
        Me._txtKD.TabIndex = 7
        Me._txtKD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtKC
        '
        Me._txtKC.BackColor = System.Drawing.Color.White
        Me._txtKC.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtKC.ForeColor = System.Drawing.Color.Black
        Me._txtKC.Location = New System.Drawing.Point(248, 58)
        Me._txtKC.Multiline = True
        Me._txtKC.Name = "_txtKC"
        Me._txtKC.Size = New System.Drawing.Size(114, 25)
        Me._txtKC.TabIndex = 5
        Me._txtKC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtKB
        '
        Me._txtKB.BackColor = System.Drawing.Color.White
        Me._txtKB.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtKB.ForeColor = System.Drawing.Color.Black
        Me._txtKB.Location = New System.Drawing.Point(133, 58)
        Me._txtKB.Multiline = True
        Me._txtKB.Name = "_txtKB"
        Me._txtKB.Size = New System.Drawing.Size(109, 25)
        Me._txtKB.TabIndex = 3
        Me._txtKB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtKA
        '
        Me._txtKA.BackColor = System.Drawing.Color.White
        Me._txtKA.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtKA.ForeColor = System.Drawing.Color.Black
        Me._txtKA.Location = New System.Drawing.Point(16, 58)
        Me._txtKA.Multiline = True
        Me._txtKA.Name = "_txtKA"
        Me._txtKA.Size = New System.Drawing.Size(110, 25)
        Me._txtKA.TabIndex = 1
        Me._txtKA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblKF
        '
        Me._lblKF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKF.Location = New System.Drawing.Point(605, 39)
        Me._lblKF.Name = "_lblKF"
        Me._lblKF.Size = New System.Drawing.Size(117, 16)
        Me._lblKF.TabIndex = 10
        Me._lblKF.Text = "Blocco F"
        Me._lblKF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblKE
        '
        Me._lblKE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKE.Location = New System.Drawing.Point(485, 39)
        Me._lblKE.Name = "_lblKE"
        Me._lblKE.Size = New System.Drawing.Size(117, 16)
        Me._lblKE.TabIndex = 8
        Me._lblKE.Text = "Blocco E"
        Me._lblKE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblKD
        '
        Me._lblKD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKD.Location = New System.Drawing.Point(368, 39)
        Me._lblKD.Name = "_lblKD"
        Me._lblKD.Size = New System.Drawing.Size(114, 16)
        Me._lblKD.TabIndex = 6
        Me._lblKD.Text = "Blocco D "
        Me._lblKD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblKC
        '
        Me._lblKC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKC.Location = New System.Drawing.Point(248, 40)
        Me._lblKC.Name = "_lblKC"
        Me._lblKC.Size = New System.Drawing.Size(113, 16)
        Me._lblKC.TabIndex = 4
        Me._lblKC.Text = "Blocco C"
        Me._lblKC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblKB
        '
        Me._lblKB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKB.Location = New System.Drawing.Point(134, 39)
        Me._lblKB.Name = "_lblKB"
        Me._lblKB.Size = New System.Drawing.Size(108, 16)
        Me._lblKB.TabIndex = 2
        Me._lblKB.Text = "Blocco B "
        Me._lblKB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblKA
        '
        Me._lblKA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblKA.Location = New System.Drawing.Point(17, 39)
        Me._lblKA.Name = "_lblKA"
        Me._lblKA.Size = New System.Drawing.Size(108, 16)
        Me._lblKA.TabIndex = 0
        Me._lblKA.Text = "Blocco A"
        Me._lblKA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_grbDatiCliente
        '
        Me._grbDatiCliente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbDatiCliente.Controls.Add(Me._txtCAP)
        Me._grbDatiCliente.Controls.Add(Me._txtProvincia)
        Me._grbDatiCliente.Controls.Add(Me._txtCodiceFiscale)
        Me._grbDatiCliente.Controls.Add(Me._txtCitta)
        Me._grbDatiCliente.Controls.Add(Me._txtIndirizzo)
        Me._grbDatiCliente.Controls.Add(Me._txtPartitaIVA)
        Me._grbDatiCliente.Controls.Add(Me._txtRagioneSociale)
        Me._grbDatiCliente.Controls.Add(Me._lblPartitaIVA)
        Me._grbDatiCliente.Controls.Add(Me._lblCAP)
        Me._grbDatiCliente.Controls.Add(Me._lblProvincia)
        Me._grbDatiCliente.Controls.Add(Me._lblCodiceFiscale)
        Me._grbDatiCliente.Controls.Add(Me._lblCitta)
        Me._grbDatiCliente.Controls.Add(Me._lblIndirizzo)
        Me._grbDatiCliente.Controls.Add(Me._lblRagioneSociale)
        Me._grbDatiCliente.ForeColor = System.Drawing.Color.White
        Me._grbDatiCliente.Location = New System.Drawing.Point(12, 12)
        Me._grbDatiCliente.Name = "_grbDatiCliente"
        Me._grbDatiCliente.Size = New System.Drawing.Size(835, 122)
        Me._grbDatiCliente.TabIndex = 11
        Me._grbDatiCliente.TabStop = False
        Me._grbDatiCliente.Text = "Dati Cliente"
        '
        '_txtCAP
        '
        Me._txtCAP.Location = New System.Drawing.Point(529, 83)
        Me._txtCAP.Multiline = True
        Me._txtCAP.Name = "_txtCAP"
        Me._txtCAP.Size = New System.Drawing.Size(50, 21)
        Me._txtCAP.TabIndex = 9
        '
        '_txtProvincia
        '
        Me._txtProvincia.Location = New System.Drawing.Point(755, 84)
        Me._txtProvincia.MaxLength = 2
        Me._txtProvincia.Multiline = True
        Me._txtProvincia.Name = "_txtProvincia"
        Me._txtProvincia.Size = New System.Drawing.Size(60, 21)
        Me._txtProvincia.TabIndex = 13
        '
        '_txtCodiceFiscale
        '
        Me._txtCodiceFiscale.Location = New System.Drawing.Point(621, 36)
        Me._txtCodiceFiscale.MaxLength = 16
        Me._txtCodiceFiscale.Multiline = True
        Me._txtCodiceFiscale.Name = "_txtCodiceFiscale"
        Me._txtCodiceFiscale.Size = New System.Drawing.Size(107, 21)
        Me._txtCodiceFiscale.TabIndex = 5
        '
        '_txtCitta
        '
        Me._txtCitta.Location = New System.Drawing.Point(585, 83)
        Me._txtCitta.Multiline = True
        Me._txtCitta.Name = "_txtCitta"
        Me._txtCitta.Size = New System.Drawing.Size(164, 21)
        Me._txtCitta.TabIndex = 11
        '
        '_txtIndirizzo
        '
        Me._txtIndirizzo.Location = New System.Drawing.Point(15, 83)
        Me._txtIndirizzo.Multiline = True
        Me._txtIndirizzo.Name = "_txtIndirizzo"
        Me._txtIndirizzo.Size = New System.Drawing.Size(493, 21)
        Me._txtIndirizzo.TabIndex = 7
        '
        '_txtPartitaIVA
        '
        Me._txtPartitaIVA.Location = New System.Drawing.Point(529, 36)
        Me._txtPartitaIVA.MaxLength = 11
        Me._txtPartitaIVA.Multiline = True
        Me._txtPartitaIVA.Name = "_txtPartitaIVA"
        Me._txtPartitaIVA.Size = New System.Drawing.Size(77, 21)
        Me._txtPartitaIVA.TabIndex = 3
        '
        '_txtRagioneSociale
        '
        Me._txtRagioneSociale.BackColor = System.Drawing.SystemColors.Window
        Me._txtRagioneSociale.Location = New System.Drawing.Point(15, 36)
        Me._txtRagioneSociale.Multiline = True
        Me._txtRagioneSociale.Name = "_txtRagioneSociale"
        Me._txtRagioneSociale.Size = New System.Drawing.Size(493, 21)
        Me._txtRagioneSociale.TabIndex = 1
        '
        '_lblPartitaIVA
        '
        Me._lblPartitaIVA.AutoSize = True
        Me._lblPartitaIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartitaIVA.Location = New System.Drawing.Point(526, 18)
        Me._lblPartitaIVA.Name = "_lblPartitaIVA"
        Me._lblPartitaIVA.Size = New System.Drawing.Size(67, 16)
        Me._lblPartitaIVA.TabIndex = 2
        Me._lblPartitaIVA.Text = "Partita Iva"
        '
        '_lblCAP
        '
        Me._lblCAP.AutoSize = True
        Me._lblCAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCAP.Location = New System.Drawing.Point(526, 65)
        Me._lblCAP.Name = "_lblCAP"
        Me._lblCAP.Size = New System.Drawing.Size(35, 16)
        Me._lblCAP.TabIndex = 8
        Me._lblCAP.Text = "CAP"
        '
        '_lblProvincia
        '
        Me._lblProvincia.AutoSize = True
        Me._lblProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProvincia.Location = New System.Drawing.Point(752, 65)
        Me._lblProvincia.Name = "_lblProvincia"
        Me._lblProvincia.Size = New System.Drawing.Size(64, 16)
        Me._lblProvincia.TabIndex = 12
        Me._lblProvincia.Text = "Provincia"
        '
        '_lblCodiceFiscale
        '
        Me._lblCodiceFiscale.AutoSize = True
        Me._lblCodiceFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceFiscale.Location = New System.Drawing.Point(618, 18)
        Me._lblCodiceFiscale.Name = "_lblCodiceFiscale"
        Me._lblCodiceFiscale.Size = New System.Drawing.Size(98, 16)
        Me._lblCodiceFiscale.TabIndex = 4
        Me._lblCodiceFiscale.Text = "Codice Fiscale"
        '
        '_lblCitta
        '
        Me._lblCitta.AutoSize = True
        Me._lblCitta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCitta.Location = New System.Drawing.Point(582, 65)
        Me._lblCitta.Name = "_lblCitta"
        Me._lblCitta.Size = New System.Drawing.Size(34, 16)
        Me._lblCitta.TabIndex = 10
        Me._lblCitta.Text = "Città"
        '
        '_lblIndirizzo
        '
        Me._lblIndirizzo.AutoSize = True
        Me._lblIndirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndirizzo.Location = New System.Drawing.Point(12, 64)
        Me._lblIndirizzo.Name = "_lblIndirizzo"
        Me._lblIndirizzo.Size = New System.Drawing.Size(56, 16)
        Me._lblIndirizzo.TabIndex = 6
        Me._lblIndirizzo.Text = "Indirizzo"
        '
        '_lblRagioneSociale
        '
        Me._lblRagioneSociale.AutoSize = True
        Me._lblRagioneSociale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRagioneSociale.Location = New System.Drawing.Point(12, 18)
        Me._lblRagioneSociale.Name = "_lblRagioneSociale"
        Me._lblRagioneSociale.Size = New System.Drawing.Size(109, 16)
        Me._lblRagioneSociale.TabIndex = 0
        Me._lblRagioneSociale.Text = "Ragione Sociale"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(717, 503)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(132, 34)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "ANNULLA"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(13, 503)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(132, 34)
        Me._bnConferma.TabIndex = 18
        Me._bnConferma.Text = "CONFERMA"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        'A002_Attivazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(858, 574)
        Me.Controls.Add(Me._bnAttivazioneInternet)
        Me.Controls.Add(Me._lblHelp)
        Me.Controls.Add(Me._txtHelp)
        Me.Controls.Add(Me._bnAttivazioneTelefonica)
        Me.Controls.Add(Me._bnAttivazioneDaFile)
        Me.Controls.Add(Me._bnCreazioneChiaveRichiesta)
        Me.Controls.Add(Me._grbCodicePostazione)
        Me.Controls.Add(Me._grbCodiceSblocco)
        Me.Controls.Add(Me._grbDatiCliente)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnConferma)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A002_Attivazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbCodicePostazione.ResumeLayout(False)
        Me._grbCodiceSblocco.ResumeLayout(False)
        Me._grbCodiceSblocco.PerformLayout()
        Me._grbDatiCliente.ResumeLayout(False)
        Me._grbDatiCliente.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnAttivazioneInternet As System.Windows.Forms.Button
    Friend WithEvents _lblHelp As System.Windows.Forms.Label
    Friend WithEvents _txtHelp As System.Windows.Forms.Label
    Friend WithEvents _bnAttivazioneTelefonica As System.Windows.Forms.Button
    Friend WithEvents _bnAttivazioneDaFile As System.Windows.Forms.Button
    Friend WithEvents _bnCreazioneChiaveRichiesta As System.Windows.Forms.Button
    Friend WithEvents _grbCodicePostazione As System.Windows.Forms.GroupBox
    Friend WithEvents _txtRF As System.Windows.Forms.Label
    Friend WithEvents _txtRE As System.Windows.Forms.Label
    Friend WithEvents _txtRD As System.Windows.Forms.Label
    Friend WithEvents _txtRC As System.Windows.Forms.Label
    Friend WithEvents _txtRB As System.Windows.Forms.Label
    Friend WithEvents _txtRA As System.Windows.Forms.Label
    Friend WithEvents _lblRF As System.Windows.Forms.Label
    Friend WithEvents _lblRB As System.Windows.Forms.Label
    Friend WithEvents _lblRE As System.Windows.Forms.Label
    Friend WithEvents _lblRD As System.Windows.Forms.Label
    Friend WithEvents _lblRC As System.Windows.Forms.Label
    Friend WithEvents _lblRA As System.Windows.Forms.Label
    Friend WithEvents _grbCodiceSblocco As System.Windows.Forms.GroupBox
    Friend WithEvents _txtKG As System.Windows.Forms.TextBox
    Friend WithEvents _lblKG As System.Windows.Forms.Label
    Friend WithEvents _txtKF As System.Windows.Forms.TextBox
    Friend WithEvents _txtKE As System.Windows.Forms.TextBox
    Friend WithEvents _txtKD As System.Windows.Forms.TextBox
    Friend WithEvents _txtKC As System.Windows.Forms.TextBox
    Friend WithEvents _txtKB As System.Windows.Forms.TextBox
    Friend WithEvents _txtKA As System.Windows.Forms.TextBox
    Friend WithEvents _lblKF As System.Windows.Forms.Label
    Friend WithEvents _lblKE As System.Windows.Forms.Label
    Friend WithEvents _lblKD As System.Windows.Forms.Label
    Friend WithEvents _lblKC As System.Windows.Forms.Label
    Friend WithEvents _lblKB As System.Windows.Forms.Label
    Friend WithEvents _lblKA As System.Windows.Forms.Label
    Friend WithEvents _grbDatiCliente As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCAP As System.Windows.Forms.TextBox
    Friend WithEvents _txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _txtCitta As System.Windows.Forms.TextBox
    Friend WithEvents _txtIndirizzo As System.Windows.Forms.TextBox
    Friend WithEvents _txtPartitaIVA As System.Windows.Forms.TextBox
    Friend WithEvents _txtRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents _lblPartitaIVA As System.Windows.Forms.Label
    Friend WithEvents _lblCAP As System.Windows.Forms.Label
    Friend WithEvents _lblProvincia As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents _lblCitta As System.Windows.Forms.Label
    Friend WithEvents _lblIndirizzo As System.Windows.Forms.Label
    Friend WithEvents _lblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _ofdChiave As System.Windows.Forms.OpenFileDialog
End Class
