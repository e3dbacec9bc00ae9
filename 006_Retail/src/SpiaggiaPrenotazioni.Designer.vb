Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Orologio = New System.Windows.Forms.Timer(Me.components)
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._tabPeriodo = New System.Windows.Forms.TabControl()
        Me.Periodo = New System.Windows.Forms.TabPage()
        Me._panButtons = New System.Windows.Forms.Panel()
        Me._pbGiorni = New System.Windows.Forms.PictureBox()
        Me._txtPerGiorni = New System.Windows.Forms.TextBox()
        Me._bnOk = New System.Windows.Forms.Button()
        Me._bnC = New System.Windows.Forms.Button()
        Me._bn0 = New System.Windows.Forms.Button()
        Me._bn9 = New System.Windows.Forms.Button()
        Me._bn8 = New System.Windows.Forms.Button()
        Me._bn7 = New System.Windows.Forms.Button()
        Me._bn6 = New System.Windows.Forms.Button()
        Me._bn5 = New System.Windows.Forms.Button()
        Me._bn4 = New System.Windows.Forms.Button()
        Me._bn3 = New System.Windows.Forms.Button()
        Me._bn2 = New System.Windows.Forms.Button()
        Me._bn1 = New System.Windows.Forms.Button()
        Me._calFinePeriodo = New System.Windows.Forms.MonthCalendar()
        Me._calInizioPeriodo = New System.Windows.Forms.MonthCalendar()
        Me.Spiaggia = New System.Windows.Forms.TabPage()
        Me._verScrollBar = New System.Windows.Forms.VScrollBar()
        Me._oriScrollBar = New System.Windows.Forms.HScrollBar()
        Me._panMappa = New System.Windows.Forms.Panel()
        Me._ctrlMappa = New ConsoleIxnedor.ControlloConfigurazioneMappa()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me._grbCliente = New System.Windows.Forms.GroupBox()
        Me._lstClienti = New System.Windows.Forms.ListBox()
        Me._txtCognome = New System.Windows.Forms.TextBox()
        Me._lblCognome = New System.Windows.Forms.Label()
        Me._bnRicercaCliente = New System.Windows.Forms.Button()
        Me._cmbConvenzione = New System.Windows.Forms.ComboBox()
        Me._txtPartitaIVA = New System.Windows.Forms.TextBox()
        Me._txtCodiceFiscale = New System.Windows.Forms.TextBox()
        Me._lblPartitaIVA = New System.Windows.Forms.Label()
        Me._lblCodiceFiscale = New System.Windows.Forms.Label()
        Me._cmbComune = New System.Windows.Forms.ComboBox()
        Me._txtNumero = New System.Windows.Forms.TextBox()
        Me._txtVia = New System.Windows.Forms.TextBox()
        Me._txtRagioneSociale = New System.Windows.Forms.TextBox()
        Me._txtNome = New System.Windows.Forms.TextBox()
        Me._lblConvenzione = New System.Windows.Forms.Label()
        Me._lblComune = New System.Windows.Forms.Label()
        Me._lblNumero = New System.Windows.Forms.Label()
        Me._lblVia = New System.Windows.Forms.Label()
        Me._lblRagioneSociale = New System.Windows.Forms.Label()
        Me._lblNome = New System.Windows.Forms.Label()
        Me._ctrlScroll = New System.Windows.Forms.Panel()
        Me._acc03 = New ConsoleIxnedor.Accessorio()
        Me._acc02 = New ConsoleIxnedor.Accessorio()
        Me._acc01 = New ConsoleIxnedor.Accessorio()
        Me._acc00 = New ConsoleIxnedor.Accessorio()
        Me._bnScorriAvanti = New System.Windows.Forms.Button()
        Me._bnScorriIndietro = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._btnAlConto = New System.Windows.Forms.Button()
        Me._tabPeriodo.SuspendLayout()
        Me.Periodo.SuspendLayout()
        Me._panButtons.SuspendLayout()
        CType(Me._pbGiorni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Spiaggia.SuspendLayout()
        Me._panMappa.SuspendLayout()
        Me._grbCliente.SuspendLayout()
        Me._ctrlScroll.SuspendLayout()
        Me.SuspendLayout()
        '
        'Orologio
        '
        Me.Orologio.Enabled = True
        Me.Orologio.Interval = 90
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(5, 458)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 300
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(402, 458)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 305
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_tabPeriodo
        '
        Me._tabPeriodo.Controls.Add(Me.Periodo)
        Me._tabPeriodo.Controls.Add(Me.Spiaggia)
        Me._tabPeriodo.Location = New System.Drawing.Point(5, 215)
        Me._tabPeriodo.Name = "_tabPeriodo"
        Me._tabPeriodo.Padding = New System.Drawing.Point(38, 5)
        Me._tabPeriodo.SelectedIndex = 0
        Me._tabPeriodo.Size = New System.Drawing.Size(471, 237)
        Me._tabPeriodo.TabIndex = 100
        '
        'Periodo
        '
        Me.Periodo.Controls.Add(Me._panButtons)
        Me.Periodo.Controls.Add(Me._calFinePeriodo)
        Me.Periodo.Controls.Add(Me._calInizioPeriodo)
        Me.Periodo.Location = New System.Drawing.Point(4, 26)
        Me.Periodo.Name = "Periodo"
        Me.Periodo.Padding = New System.Windows.Forms.Padding(3)
        Me.Periodo.Size = New System.Drawing.Size(463, 207)
        Me.Periodo.TabIndex = 0
        Me.Periodo.Text = "Periodo"
        Me.Periodo.UseVisualStyleBackColor = True
        '
        '_panButtons
        '
        Me._panButtons.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panButtons.Controls.Add(Me._pbGiorni)
        Me._panButtons.Controls.Add(Me._txtPerGiorni)
        Me._panButtons.Controls.Add(Me._bnOk)
        Me._panButtons.Controls.Add(Me._bnC)
        Me._panButtons.Controls.Add(Me._bn0)
        Me._panButtons.Controls.Add(Me._bn9)
        Me._panButtons.Controls.Add(Me._bn8)
        Me._panButtons.Controls.Add(Me._bn7)
        Me._panButtons.Controls.Add(Me._bn6)
        Me._panButtons.Controls.Add(Me._bn5)
        Me._panButtons.Controls.Add(Me._bn4)
        Me._panButtons.Controls.Add(Me._bn3)
        Me._panButtons.Controls.Add(Me._bn2)
        Me._panButtons.Controls.Add(Me._bn1)
        Me._panButtons.Location = New System.Drawing.Point(165, 24)
        Me._panButtons.Name = "_panButtons"
        Me._panButtons.Size = New System.Drawing.Size(133, 153)
        Me._panButtons.TabIndex = 120
        '
        '_pbGiorni
        '
        Me._pbGiorni.Location = New System.Drawing.Point(46, 5)
        Me._pbGiorni.Name = "_pbGiorni"
        Me._pbGiorni.Size = New System.Drawing.Size(80, 30)
        Me._pbGiorni.TabIndex = 151
        Me._pbGiorni.TabStop = False
        '
        '_txtPerGiorni
        '
        Me._txtPerGiorni.Location = New System.Drawing.Point(3, 13)
        Me._txtPerGiorni.Name = "_txtPerGiorni"
        Me._txtPerGiorni.Size = New System.Drawing.Size(38, 20)
        Me._txtPerGiorni.TabIndex = 127
        Me._txtPerGiorni.Text = "1"
        '
        '_bnOk
        '
        Me._bnOk.Location = New System.Drawing.Point(89, 126)
        Me._bnOk.Name = "_bnOk"
        Me._bnOk.Size = New System.Drawing.Size(37, 23)
        Me._bnOk.TabIndex = 150
        Me._bnOk.UseVisualStyleBackColor = True
        '
        '_bnC
        '
        Me._bnC.Location = New System.Drawing.Point(46, 126)
        Me._bnC.Name = "_bnC"
        Me._bnC.Size = New System.Drawing.Size(37, 23)
        Me._bnC.TabIndex = 145
        Me._bnC.UseVisualStyleBackColor = True
        '
        '_bn0
        '
        Me._bn0.Location = New System.Drawing.Point(2, 126)
        Me._bn0.Name = "_bn0"
        Me._bn0.Size = New System.Drawing.Size(37, 23)
        Me._bn0.TabIndex = 140
        Me._bn0.UseVisualStyleBackColor = True
        '
        '_bn9
        '
        Me._bn9.Location = New System.Drawing.Point(89, 97)
        Me._bn9.Name = "_bn9"
        Me._bn9.Size = New System.Drawing.Size(37, 23)
        Me._bn9.TabIndex = 139
        Me._bn9.UseVisualStyleBackColor = True
        '
        '_bn8
        '
        Me._bn8.Location = New System.Drawing.Point(46, 97)
        Me._bn8.Name = "_bn8"
        Me._bn8.Size = New System.Drawing.Size(37, 23)
        Me._bn8.TabIndex = 138
        Me._bn8.UseVisualStyleBackColor = True
        '
        '_bn7
        '
        Me._bn7.Location = New System.Drawing.Point(2, 97)
        Me._bn7.Name = "_bn7"
        Me._bn7.Size = New System.Drawing.Size(37, 23)
        Me._bn7.TabIndex = 137
        Me._bn7.UseVisualStyleBackColor = True
        '
        '_bn6
        '
        Me._bn6.Location = New System.Drawing.Point(89, 68)
        Me._bn6.Name = "_bn6"
        Me._bn6.Size = New System.Drawing.Size(37, 23)
        Me._bn6.TabIndex = 136
        Me._bn6.UseVisualStyleBackColor = True
        '
        '_bn5
        '
        Me._bn5.Location = New System.Drawing.Point(46, 68)
        Me._bn5.Name = "_bn5"
        Me._bn5.Size = New System.Drawing.Size(37, 23)
        Me._bn5.TabIndex = 135
        Me._bn5.UseVisualStyleBackColor = True
        '
        '_bn4
        '
        Me._bn4.Location = New System.Drawing.Point(2, 68)
        Me._bn4.Name = "_bn4"
        Me._bn4.Size = New System.Drawing.Size(37, 23)
        Me._bn4.TabIndex = 134
        Me._bn4.UseVisualStyleBackColor = True
        '
        '_bn3
        '
        Me._bn3.Location = New System.Drawing.Point(89, 39)
        Me._bn3.Name = "_bn3"
        Me._bn3.Size = New System.Drawing.Size(37, 23)
        Me._bn3.TabIndex = 133
        Me._bn3.UseVisualStyleBackColor = True
        '
        '_bn2
        '
        Me._bn2.Location = New System.Drawing.Point(46, 39)
        Me._bn2.Name = "_bn2"
        Me._bn2.Size = New System.Drawing.Size(37, 23)
        Me._bn2.TabIndex = 132
        Me._bn2.UseVisualStyleBackColor = True
        '
        '_bn1
        '
        Me._bn1.Location = New System.Drawing.Point(2, 39)
        Me._bn1.Name = "_bn1"
        Me._bn1.Size = New System.Drawing.Size(37, 23)
        Me._bn1.TabIndex = 131
        Me._bn1.UseVisualStyleBackColor = True
        '
        '_calFinePeriodo
        '
        Me._calFinePeriodo.BackColor = System.Drawing.SystemColors.Control
        Me._calFinePeriodo.Location = New System.Drawing.Point(301, 23)
        Me._calFinePeriodo.MaxSelectionCount = 1
        Me._calFinePeriodo.Name = "_calFinePeriodo"
        Me._calFinePeriodo.TabIndex = 160
        Me._calFinePeriodo.TitleBackColor = System.Drawing.Color.DimGray
        '
        '_calInizioPeriodo
        '
        Me._calInizioPeriodo.BackColor = System.Drawing.SystemColors.Control
        Me._calInizioPeriodo.Location = New System.Drawing.Point(3, 23)
        Me._calInizioPeriodo.MaxSelectionCount = 1
        Me._calInizioPeriodo.Name = "_calInizioPeriodo"
        Me._calInizioPeriodo.TabIndex = 110
        Me._calInizioPeriodo.TitleBackColor = System.Drawing.Color.DimGray
        '
        'Spiaggia
        '
        Me.Spiaggia.Controls.Add(Me._verScrollBar)
        Me.Spiaggia.Controls.Add(Me._oriScrollBar)
        Me.Spiaggia.Controls.Add(Me._panMappa)
        Me.Spiaggia.Location = New System.Drawing.Point(4, 26)
        Me.Spiaggia.Name = "Spiaggia"
        Me.Spiaggia.Size = New System.Drawing.Size(463, 207)
        Me.Spiaggia.TabIndex = 3
        Me.Spiaggia.Text = "Spiaggia"
        Me.Spiaggia.UseVisualStyleBackColor = True
        '
        '_verScrollBar
        '
        Me._verScrollBar.Location = New System.Drawing.Point(442, 22)
        Me._verScrollBar.Maximum = 35
        Me._verScrollBar.Name = "_verScrollBar"
        Me._verScrollBar.Size = New System.Drawing.Size(16, 182)
        Me._verScrollBar.TabIndex = 2
        '
        '_oriScrollBar
        '
        Me._oriScrollBar.Location = New System.Drawing.Point(6, 3)
        Me._oriScrollBar.Maximum = 59
        Me._oriScrollBar.Name = "_oriScrollBar"
        Me._oriScrollBar.Size = New System.Drawing.Size(433, 16)
        Me._oriScrollBar.TabIndex = 1
        '
        '_panMappa
        '
        Me._panMappa.Controls.Add(Me._ctrlMappa)
        Me._panMappa.Location = New System.Drawing.Point(6, 22)
        Me._panMappa.Name = "_panMappa"
        Me._panMappa.Size = New System.Drawing.Size(433, 182)
        Me._panMappa.TabIndex = 0
        '
        '_ctrlMappa
        '
        Me._ctrlMappa.codiceImpegno = ""
        Me._ctrlMappa.dataVisualizzata = New Date(2009, 5, 18, 0, 0, 0, 0)
        Me._ctrlMappa.FILA_INSERIMENTO_OGGETTO = CType(0, Byte)
        Me._ctrlMappa.finePeriodo = New Date(2009, 5, 19, 0, 0, 0, 0)
        Me._ctrlMappa.inizioPeriodo = New Date(2009, 5, 18, 0, 0, 0, 0)
        Me._ctrlMappa.Location = New System.Drawing.Point(0, 0)
        Me._ctrlMappa.matriceCabineSelezionati = Nothing
        Me._ctrlMappa.matriceOmbrelloniSelezionati = Nothing
        Me._ctrlMappa.matriceSitiSelezionati = Nothing
        Me._ctrlMappa.modalitaInserimento = 0
        Me._ctrlMappa.modalitaVisualizzazioneNumeri = False
        Me._ctrlMappa.Name = "_ctrlMappa"
        Me._ctrlMappa.Size = New System.Drawing.Size(925, 440)
        Me._ctrlMappa.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(285, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 23)
        Me.Button1.TabIndex = 112
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(242, 144)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(37, 23)
        Me.Button2.TabIndex = 111
        Me.Button2.Text = "C"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(199, 144)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(37, 23)
        Me.Button3.TabIndex = 110
        Me.Button3.Text = "0"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(285, 115)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(37, 23)
        Me.Button4.TabIndex = 109
        Me.Button4.Text = "9"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(242, 115)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(37, 23)
        Me.Button5.TabIndex = 108
        Me.Button5.Text = "8"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(199, 115)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(37, 23)
        Me.Button6.TabIndex = 107
        Me.Button6.Text = "7"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(285, 86)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(37, 23)
        Me.Button7.TabIndex = 106
        Me.Button7.Text = "6"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(242, 86)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(37, 23)
        Me.Button8.TabIndex = 105
        Me.Button8.Text = "5"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(199, 86)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(37, 23)
        Me.Button9.TabIndex = 104
        Me.Button9.Text = "4"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(284, 57)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(37, 23)
        Me.Button10.TabIndex = 103
        Me.Button10.Text = "3"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(242, 57)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(37, 23)
        Me.Button11.TabIndex = 102
        Me.Button11.Text = "2"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(12, 12)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 101
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(198, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(123, 20)
        Me.TextBox1.TabIndex = 100
        Me.TextBox1.Text = "1"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(199, 57)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(37, 23)
        Me.Button12.TabIndex = 88
        Me.Button12.Text = "1"
        Me.Button12.UseVisualStyleBackColor = True
        '
        '_grbCliente
        '
        Me._grbCliente.Controls.Add(Me._lstClienti)
        Me._grbCliente.Controls.Add(Me._txtCognome)
        Me._grbCliente.Controls.Add(Me._lblCognome)
        Me._grbCliente.Controls.Add(Me._bnRicercaCliente)
        Me._grbCliente.Controls.Add(Me._cmbConvenzione)
        Me._grbCliente.Controls.Add(Me._txtPartitaIVA)
        Me._grbCliente.Controls.Add(Me._txtCodiceFiscale)
        Me._grbCliente.Controls.Add(Me._lblPartitaIVA)
        Me._grbCliente.Controls.Add(Me._lblCodiceFiscale)
        Me._grbCliente.Controls.Add(Me._cmbComune)
        Me._grbCliente.Controls.Add(Me._txtNumero)
        Me._grbCliente.Controls.Add(Me._txtVia)
        Me._grbCliente.Controls.Add(Me._txtRagioneSociale)
        Me._grbCliente.Controls.Add(Me._txtNome)
        Me._grbCliente.Controls.Add(Me._lblConvenzione)
        Me._grbCliente.Controls.Add(Me._lblComune)
        Me._grbCliente.Controls.Add(Me._lblNumero)
        Me._grbCliente.Controls.Add(Me._lblVia)
        Me._grbCliente.Controls.Add(Me._lblRagioneSociale)
        Me._grbCliente.Controls.Add(Me._lblNome)
        Me._grbCliente.Location = New System.Drawing.Point(5, 2)
        Me._grbCliente.Name = "_grbCliente"
        Me._grbCliente.Size = New System.Drawing.Size(469, 123)
        Me._grbCliente.TabIndex = 10
        Me._grbCliente.TabStop = False
        Me._grbCliente.Text = "Cliente"
        '
        '_lstClienti
        '
        Me._lstClienti.FormattingEnabled = True
        Me._lstClienti.Location = New System.Drawing.Point(7, 48)
        Me._lstClienti.Name = "_lstClienti"
        Me._lstClienti.Size = New System.Drawing.Size(165, 69)
        Me._lstClienti.TabIndex = 23
        Me._lstClienti.Visible = False
        '
        '_txtCognome
        '
        Me._txtCognome.Location = New System.Drawing.Point(334, 28)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(128, 20)
        Me._txtCognome.TabIndex = 32
        '
        '_lblCognome
        '
        Me._lblCognome.Location = New System.Drawing.Point(331, 15)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(62, 13)
        Me._lblCognome.TabIndex = 30
        Me._lblCognome.Text = "Cognome"
        '
        '_bnRicercaCliente
        '
        Me._bnRicercaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRicercaCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicercaCliente.Location = New System.Drawing.Point(175, 27)
        Me._bnRicercaCliente.Name = "_bnRicercaCliente"
        Me._bnRicercaCliente.Size = New System.Drawing.Size(24, 20)
        Me._bnRicercaCliente.TabIndex = 24
        Me._bnRicercaCliente.Text = "..."
        '
        '_cmbConvenzione
        '
        Me._cmbConvenzione.Location = New System.Drawing.Point(277, 63)
        Me._cmbConvenzione.MaxLength = 250
        Me._cmbConvenzione.Name = "_cmbConvenzione"
        Me._cmbConvenzione.Size = New System.Drawing.Size(185, 21)
        Me._cmbConvenzione.TabIndex = 44
        '
        '_txtPartitaIVA
        '
        Me._txtPartitaIVA.Location = New System.Drawing.Point(152, 63)
        Me._txtPartitaIVA.MaxLength = 11
        Me._txtPartitaIVA.Name = "_txtPartitaIVA"
        Me._txtPartitaIVA.Size = New System.Drawing.Size(116, 20)
        Me._txtPartitaIVA.TabIndex = 40
        '
        '_txtCodiceFiscale
        '
        Me._txtCodiceFiscale.Location = New System.Drawing.Point(7, 63)
        Me._txtCodiceFiscale.MaxLength = 16
        Me._txtCodiceFiscale.Name = "_txtCodiceFiscale"
        Me._txtCodiceFiscale.Size = New System.Drawing.Size(139, 20)
        Me._txtCodiceFiscale.TabIndex = 36
        '
        '_lblPartitaIVA
        '
        Me._lblPartitaIVA.Location = New System.Drawing.Point(149, 50)
        Me._lblPartitaIVA.Name = "_lblPartitaIVA"
        Me._lblPartitaIVA.Size = New System.Drawing.Size(62, 11)
        Me._lblPartitaIVA.TabIndex = 38
        Me._lblPartitaIVA.Text = "Partita IVA"
        '
        '_lblCodiceFiscale
        '
        Me._lblCodiceFiscale.Location = New System.Drawing.Point(4, 50)
        Me._lblCodiceFiscale.Name = "_lblCodiceFiscale"
        Me._lblCodiceFiscale.Size = New System.Drawing.Size(80, 11)
        Me._lblCodiceFiscale.TabIndex = 34
        Me._lblCodiceFiscale.Text = "Codice fiscale"
        '
        '_cmbComune
        '
        Me._cmbComune.Location = New System.Drawing.Point(277, 98)
        Me._cmbComune.MaxLength = 50
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(185, 21)
        Me._cmbComune.TabIndex = 56
        '
        '_txtNumero
        '
        Me._txtNumero.Location = New System.Drawing.Point(213, 98)
        Me._txtNumero.MaxLength = 10
        Me._txtNumero.Name = "_txtNumero"
        Me._txtNumero.Size = New System.Drawing.Size(55, 20)
        Me._txtNumero.TabIndex = 52
        '
        '_txtVia
        '
        Me._txtVia.Location = New System.Drawing.Point(7, 98)
        Me._txtVia.MaxLength = 100
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(200, 20)
        Me._txtVia.TabIndex = 48
        '
        '_txtRagioneSociale
        '
        Me._txtRagioneSociale.Location = New System.Drawing.Point(7, 28)
        Me._txtRagioneSociale.MaxLength = 200
        Me._txtRagioneSociale.Name = "_txtRagioneSociale"
        Me._txtRagioneSociale.Size = New System.Drawing.Size(165, 20)
        Me._txtRagioneSociale.TabIndex = 22
        '
        '_txtNome
        '
        Me._txtNome.Location = New System.Drawing.Point(201, 28)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(128, 20)
        Me._txtNome.TabIndex = 28
        '
        '_lblConvenzione
        '
        Me._lblConvenzione.Location = New System.Drawing.Point(274, 49)
        Me._lblConvenzione.Name = "_lblConvenzione"
        Me._lblConvenzione.Size = New System.Drawing.Size(81, 11)
        Me._lblConvenzione.TabIndex = 42
        Me._lblConvenzione.Text = "Convenzione"
        '
        '_lblComune
        '
        Me._lblComune.Location = New System.Drawing.Point(274, 85)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(52, 11)
        Me._lblComune.TabIndex = 54
        Me._lblComune.Text = "Comune"
        '
        '_lblNumero
        '
        Me._lblNumero.Location = New System.Drawing.Point(210, 85)
        Me._lblNumero.Name = "_lblNumero"
        Me._lblNumero.Size = New System.Drawing.Size(52, 11)
        Me._lblNumero.TabIndex = 50
        Me._lblNumero.Text = "Numero"
        '
        '_lblVia
        '
        Me._lblVia.Location = New System.Drawing.Point(7, 85)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(27, 11)
        Me._lblVia.TabIndex = 46
        Me._lblVia.Text = "Via"
        '
        '_lblRagioneSociale
        '
        Me._lblRagioneSociale.Location = New System.Drawing.Point(4, 15)
        Me._lblRagioneSociale.Name = "_lblRagioneSociale"
        Me._lblRagioneSociale.Size = New System.Drawing.Size(98, 12)
        Me._lblRagioneSociale.TabIndex = 20
        Me._lblRagioneSociale.Text = "Ragione sociale"
        '
        '_lblNome
        '
        Me._lblNome.Location = New System.Drawing.Point(201, 15)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(45, 13)
        Me._lblNome.TabIndex = 26
        Me._lblNome.Text = "Nome"
        '
        '_ctrlScroll
        '
        Me._ctrlScroll.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ctrlScroll.Controls.Add(Me._acc03)
        Me._ctrlScroll.Controls.Add(Me._acc02)
        Me._ctrlScroll.Controls.Add(Me._acc01)
        Me._ctrlScroll.Controls.Add(Me._acc00)
        Me._ctrlScroll.Controls.Add(Me._bnScorriAvanti)
        Me._ctrlScroll.Controls.Add(Me._bnScorriIndietro)
        Me._ctrlScroll.Location = New System.Drawing.Point(6, 128)
        Me._ctrlScroll.Name = "_ctrlScroll"
        Me._ctrlScroll.Size = New System.Drawing.Size(469, 80)
        Me._ctrlScroll.TabIndex = 80
        '
        '_acc03
        '
        Me._acc03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._acc03.CodiceImpegno = ""
        Me._acc03.Location = New System.Drawing.Point(334, 1)
        Me._acc03.Name = "_acc03"
        Me._acc03.Size = New System.Drawing.Size(84, 74)
        Me._acc03.TabIndex = 12
        '
        '_acc02
        '
        Me._acc02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._acc02.CodiceImpegno = ""
        Me._acc02.Location = New System.Drawing.Point(238, 1)
        Me._acc02.Name = "_acc02"
        Me._acc02.Size = New System.Drawing.Size(84, 74)
        Me._acc02.TabIndex = 11
        '
        '_acc01
        '
        Me._acc01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._acc01.CodiceImpegno = ""
        Me._acc01.Location = New System.Drawing.Point(142, 1)
        Me._acc01.Name = "_acc01"
        Me._acc01.Size = New System.Drawing.Size(84, 74)
        Me._acc01.TabIndex = 10
        '
        '_acc00
        '
        Me._acc00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._acc00.CodiceImpegno = ""
        Me._acc00.Location = New System.Drawing.Point(48, 1)
        Me._acc00.Name = "_acc00"
        Me._acc00.Size = New System.Drawing.Size(84, 74)
        Me._acc00.TabIndex = 9
        '
        '_bnScorriAvanti
        '
        Me._bnScorriAvanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScorriAvanti.Location = New System.Drawing.Point(427, 1)
        Me._bnScorriAvanti.Name = "_bnScorriAvanti"
        Me._bnScorriAvanti.Size = New System.Drawing.Size(38, 75)
        Me._bnScorriAvanti.TabIndex = 8
        Me._bnScorriAvanti.UseVisualStyleBackColor = True
        '
        '_bnScorriIndietro
        '
        Me._bnScorriIndietro.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScorriIndietro.Location = New System.Drawing.Point(1, 1)
        Me._bnScorriIndietro.Name = "_bnScorriIndietro"
        Me._bnScorriIndietro.Size = New System.Drawing.Size(38, 75)
        Me._bnScorriIndietro.TabIndex = 7
        Me._bnScorriIndietro.UseVisualStyleBackColor = True
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.Window
        Me._bnRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnRicerca.Location = New System.Drawing.Point(161, 458)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 307
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.Window
        Me._bnElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnElimina.Location = New System.Drawing.Point(83, 458)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 306
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_btnAlConto
        '
        Me._btnAlConto.BackColor = System.Drawing.SystemColors.Window
        Me._btnAlConto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnAlConto.Location = New System.Drawing.Point(239, 458)
        Me._btnAlConto.Name = "_btnAlConto"
        Me._btnAlConto.Size = New System.Drawing.Size(72, 32)
        Me._btnAlConto.TabIndex = 308
        Me._btnAlConto.Text = "Al conto..."
        Me._btnAlConto.UseVisualStyleBackColor = False
        '
        'SpiaggiaPrenotazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 494)
        Me.Controls.Add(Me._btnAlConto)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._ctrlScroll)
        Me.Controls.Add(Me._grbCliente)
        Me.Controls.Add(Me._tabPeriodo)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaPrenotazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Prenotazioni"
        Me._tabPeriodo.ResumeLayout(False)
        Me.Periodo.ResumeLayout(False)
        Me._panButtons.ResumeLayout(False)
        Me._panButtons.PerformLayout()
        CType(Me._pbGiorni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Spiaggia.ResumeLayout(False)
        Me._panMappa.ResumeLayout(False)
        Me._grbCliente.ResumeLayout(False)
        Me._grbCliente.PerformLayout()
        Me._ctrlScroll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
