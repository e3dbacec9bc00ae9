<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A022_Listini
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
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._lblDescGiallo = New System.Windows.Forms.Label()
        Me._lblDescRosso = New System.Windows.Forms.Label()
        Me._lblGiallo = New System.Windows.Forms.Label()
        Me._lblRosso = New System.Windows.Forms.Label()
        Me._grbVariazione = New System.Windows.Forms.GroupBox()
        Me._rdbEliminaPrezzo = New System.Windows.Forms.RadioButton()
        Me._rdbCopiaDaCorrente = New System.Windows.Forms.RadioButton()
        Me._chkArrotonda = New System.Windows.Forms.CheckBox()
        Me._btnAggiorna = New System.Windows.Forms.Button()
        Me._rdbImpostaPrezzo = New System.Windows.Forms.RadioButton()
        Me._rdbDecrementaPrezzo = New System.Windows.Forms.RadioButton()
        Me._lblEuroPercentuale = New System.Windows.Forms.Label()
        Me._rdbIncrementaPrezzo = New System.Windows.Forms.RadioButton()
        Me._txtVariazione = New System.Windows.Forms.TextBox()
        Me._panAssolutoPercentuale = New System.Windows.Forms.Panel()
        Me._rdbValorePercentuale = New System.Windows.Forms.RadioButton()
        Me._rdbValoreAssoluto = New System.Windows.Forms.RadioButton()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._grbProdotto = New System.Windows.Forms.GroupBox()
        Me._lblEuro5 = New System.Windows.Forms.Label()
        Me._lblEuro4 = New System.Windows.Forms.Label()
        Me._lblEuro3 = New System.Windows.Forms.Label()
        Me._lblEuro2 = New System.Windows.Forms.Label()
        Me._lblEuro1 = New System.Windows.Forms.Label()
        Me._lblPrezzi = New System.Windows.Forms.Label()
        Me._lblPrezzo5 = New System.Windows.Forms.Label()
        Me._lblPrz5 = New System.Windows.Forms.Label()
        Me._lblPrezzo4 = New System.Windows.Forms.Label()
        Me._lblPrz4 = New System.Windows.Forms.Label()
        Me._lblPrz3 = New System.Windows.Forms.Label()
        Me._lblPrezzo3 = New System.Windows.Forms.Label()
        Me._lblPrz2 = New System.Windows.Forms.Label()
        Me._lblPrz1 = New System.Windows.Forms.Label()
        Me._lblPrezzo2 = New System.Windows.Forms.Label()
        Me._lblDescrizioneProdotto = New System.Windows.Forms.Label()
        Me._lblDescProdotto = New System.Windows.Forms.Label()
        Me._lblPrezzo1 = New System.Windows.Forms.Label()
        Me._grbModalita = New System.Windows.Forms.GroupBox()
        Me._lblConfezione = New System.Windows.Forms.Label()
        Me._lblArticolo = New System.Windows.Forms.Label()
        Me._lblCodiceProdotto = New System.Windows.Forms.Label()
        Me._cmbCategoria = New System.Windows.Forms.ComboBox()
        Me._cmbGruppo = New System.Windows.Forms.ComboBox()
        Me._cmbSettore = New System.Windows.Forms.ComboBox()
        Me._chkConfezioniCollegate = New System.Windows.Forms.CheckBox()
        Me._btnRicercaConfezione = New System.Windows.Forms.Button()
        Me._btnRicercaArticolo = New System.Windows.Forms.Button()
        Me._rdbConfezione = New System.Windows.Forms.RadioButton()
        Me._rdbArticolo = New System.Windows.Forms.RadioButton()
        Me._rdbCategoria = New System.Windows.Forms.RadioButton()
        Me._rdbGruppo = New System.Windows.Forms.RadioButton()
        Me._rdbSettore = New System.Windows.Forms.RadioButton()
        Me._rdbTutti = New System.Windows.Forms.RadioButton()
        Me._grbListini = New System.Windows.Forms.GroupBox()
        Me._txtDenominazioneListino = New System.Windows.Forms.TextBox()
        Me._btnAggiornaDenominazione = New System.Windows.Forms.Button()
        Me._btnCorrente = New System.Windows.Forms.Button()
        Me._rdbListino5 = New System.Windows.Forms.RadioButton()
        Me._rdbListino4 = New System.Windows.Forms.RadioButton()
        Me._rdbListino3 = New System.Windows.Forms.RadioButton()
        Me._rdbListino2 = New System.Windows.Forms.RadioButton()
        Me._rdbListino1 = New System.Windows.Forms.RadioButton()
        Me._grbVariazione.SuspendLayout()
        Me._panAssolutoPercentuale.SuspendLayout()
        Me._grbProdotto.SuspendLayout()
        Me._grbModalita.SuspendLayout()
        Me._grbListini.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblDescGiallo
        '
        Me._lblDescGiallo.AutoSize = True
        Me._lblDescGiallo.Location = New System.Drawing.Point(76, 473)
        Me._lblDescGiallo.Name = "_lblDescGiallo"
        Me._lblDescGiallo.Size = New System.Drawing.Size(79, 13)
        Me._lblDescGiallo.TabIndex = 16
        Me._lblDescGiallo.Text = "Listino corrente"
        '
        '_lblDescRosso
        '
        Me._lblDescRosso.AutoSize = True
        Me._lblDescRosso.Location = New System.Drawing.Point(76, 450)
        Me._lblDescRosso.Name = "_lblDescRosso"
        Me._lblDescRosso.Size = New System.Drawing.Size(90, 13)
        Me._lblDescRosso.TabIndex = 14
        Me._lblDescRosso.Text = "Listino in modifica"
        '
        '_lblGiallo
        '
        Me._lblGiallo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblGiallo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiallo.Location = New System.Drawing.Point(44, 472)
        Me._lblGiallo.Name = "_lblGiallo"
        Me._lblGiallo.Size = New System.Drawing.Size(15, 15)
        Me._lblGiallo.TabIndex = 15
        '
        '_lblRosso
        '
        Me._lblRosso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblRosso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblRosso.Location = New System.Drawing.Point(44, 449)
        Me._lblRosso.Name = "_lblRosso"
        Me._lblRosso.Size = New System.Drawing.Size(15, 15)
        Me._lblRosso.TabIndex = 13
        '
        '_grbVariazione
        '
        Me._grbVariazione.Controls.Add(Me._rdbEliminaPrezzo)
        Me._grbVariazione.Controls.Add(Me._rdbCopiaDaCorrente)
        Me._grbVariazione.Controls.Add(Me._chkArrotonda)
        Me._grbVariazione.Controls.Add(Me._btnAggiorna)
        Me._grbVariazione.Controls.Add(Me._rdbImpostaPrezzo)
        Me._grbVariazione.Controls.Add(Me._rdbDecrementaPrezzo)
        Me._grbVariazione.Controls.Add(Me._lblEuroPercentuale)
        Me._grbVariazione.Controls.Add(Me._rdbIncrementaPrezzo)
        Me._grbVariazione.Controls.Add(Me._txtVariazione)
        Me._grbVariazione.Controls.Add(Me._panAssolutoPercentuale)
        Me._grbVariazione.ForeColor = System.Drawing.Color.White
        Me._grbVariazione.Location = New System.Drawing.Point(462, 242)
        Me._grbVariazione.Name = "_grbVariazione"
        Me._grbVariazione.Size = New System.Drawing.Size(317, 194)
        Me._grbVariazione.TabIndex = 12
        Me._grbVariazione.TabStop = False
        Me._grbVariazione.Text = "Variazione"
        '
        '_rdbEliminaPrezzo
        '
        Me._rdbEliminaPrezzo.AutoSize = True
        Me._rdbEliminaPrezzo.Location = New System.Drawing.Point(29, 111)
        Me._rdbEliminaPrezzo.Name = "_rdbEliminaPrezzo"
        Me._rdbEliminaPrezzo.Size = New System.Drawing.Size(92, 17)
        Me._rdbEliminaPrezzo.TabIndex = 4
        Me._rdbEliminaPrezzo.Text = "Elimina prezzo"
        Me._rdbEliminaPrezzo.UseVisualStyleBackColor = True
        '
        '_rdbCopiaDaCorrente
        '
        Me._rdbCopiaDaCorrente.AutoSize = True
        Me._rdbCopiaDaCorrente.Location = New System.Drawing.Point(29, 42)
        Me._rdbCopiaDaCorrente.Name = "_rdbCopiaDaCorrente"
        Me._rdbCopiaDaCorrente.Size = New System.Drawing.Size(140, 17)
        Me._rdbCopiaDaCorrente.TabIndex = 1
        Me._rdbCopiaDaCorrente.Text = "Copia dal listino corrente"
        Me._rdbCopiaDaCorrente.UseVisualStyleBackColor = True
        '
        '_chkArrotonda
        '
        Me._chkArrotonda.AutoSize = True
        Me._chkArrotonda.Location = New System.Drawing.Point(81, 164)
        Me._chkArrotonda.Name = "_chkArrotonda"
        Me._chkArrotonda.Size = New System.Drawing.Size(72, 17)
        Me._chkArrotonda.TabIndex = 9
        Me._chkArrotonda.Text = "Arrotonda"
        Me._chkArrotonda.UseVisualStyleBackColor = True
        '
        '_btnAggiorna
        '
        Me._btnAggiorna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiorna.ForeColor = System.Drawing.Color.White
        Me._btnAggiorna.Location = New System.Drawing.Point(229, 131)
        Me._btnAggiorna.Name = "_btnAggiorna"
        Me._btnAggiorna.Size = New System.Drawing.Size(72, 32)
        Me._btnAggiorna.TabIndex = 8
        Me._btnAggiorna.Text = "Aggiorna"
        Me._btnAggiorna.UseVisualStyleBackColor = False
        '
        '_rdbImpostaPrezzo
        '
        Me._rdbImpostaPrezzo.AutoSize = True
        Me._rdbImpostaPrezzo.Location = New System.Drawing.Point(29, 19)
        Me._rdbImpostaPrezzo.Name = "_rdbImpostaPrezzo"
        Me._rdbImpostaPrezzo.Size = New System.Drawing.Size(112, 17)
        Me._rdbImpostaPrezzo.TabIndex = 0
        Me._rdbImpostaPrezzo.Text = "Imposta il prezzo a"
        Me._rdbImpostaPrezzo.UseVisualStyleBackColor = True
        '
        '_rdbDecrementaPrezzo
        '
        Me._rdbDecrementaPrezzo.AutoSize = True
        Me._rdbDecrementaPrezzo.Location = New System.Drawing.Point(29, 88)
        Me._rdbDecrementaPrezzo.Name = "_rdbDecrementaPrezzo"
        Me._rdbDecrementaPrezzo.Size = New System.Drawing.Size(124, 17)
        Me._rdbDecrementaPrezzo.TabIndex = 3
        Me._rdbDecrementaPrezzo.Text = "Decrementa il prezzo"
        Me._rdbDecrementaPrezzo.UseVisualStyleBackColor = True
        '
        '_lblEuroPercentuale
        '
        Me._lblEuroPercentuale.AutoSize = True
        Me._lblEuroPercentuale.Location = New System.Drawing.Point(196, 141)
        Me._lblEuroPercentuale.Name = "_lblEuroPercentuale"
        Me._lblEuroPercentuale.Size = New System.Drawing.Size(13, 13)
        Me._lblEuroPercentuale.TabIndex = 7
        Me._lblEuroPercentuale.Text = "€"
        '
        '_rdbIncrementaPrezzo
        '
        Me._rdbIncrementaPrezzo.AutoSize = True
        Me._rdbIncrementaPrezzo.Checked = True
        Me._rdbIncrementaPrezzo.Location = New System.Drawing.Point(29, 65)
        Me._rdbIncrementaPrezzo.Name = "_rdbIncrementaPrezzo"
        Me._rdbIncrementaPrezzo.Size = New System.Drawing.Size(119, 17)
        Me._rdbIncrementaPrezzo.TabIndex = 2
        Me._rdbIncrementaPrezzo.TabStop = True
        Me._rdbIncrementaPrezzo.Text = "Incrementa il prezzo"
        Me._rdbIncrementaPrezzo.UseVisualStyleBackColor = True
        '
        '_txtVariazione
        '
        Me._txtVariazione.BackColor = System.Drawing.SystemColors.Window
        Me._txtVariazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtVariazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtVariazione.Location = New System.Drawing.Point(40, 138)
        Me._txtVariazione.MaxLength = 10
        Me._txtVariazione.Name = "_txtVariazione"
        Me._txtVariazione.Size = New System.Drawing.Size(150, 20)
        Me._txtVariazione.TabIndex = 6
        Me._txtVariazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_panAssolutoPercentuale
        '
        Me._panAssolutoPercentuale.Controls.Add(Me._rdbValorePercentuale)
        Me._panAssolutoPercentuale.Controls.Add(Me._rdbValoreAssoluto)
        Me._panAssolutoPercentuale.Location = New System.Drawing.Point(164, 63)
        Me._panAssolutoPercentuale.Name = "_panAssolutoPercentuale"
        Me._panAssolutoPercentuale.Size = New System.Drawing.Size(132, 52)
        Me._panAssolutoPercentuale.TabIndex = 5
        '
        '_rdbValorePercentuale
        '
        Me._rdbValorePercentuale.AutoSize = True
        Me._rdbValorePercentuale.Location = New System.Drawing.Point(3, 26)
        Me._rdbValorePercentuale.Name = "_rdbValorePercentuale"
        Me._rdbValorePercentuale.Size = New System.Drawing.Size(109, 17)
        Me._rdbValorePercentuale.TabIndex = 1
        Me._rdbValorePercentuale.Text = "in percentuale del"
        Me._rdbValorePercentuale.UseVisualStyleBackColor = True
        '
        '_rdbValoreAssoluto
        '
        Me._rdbValoreAssoluto.AutoSize = True
        Me._rdbValoreAssoluto.Checked = True
        Me._rdbValoreAssoluto.Location = New System.Drawing.Point(3, 3)
        Me._rdbValoreAssoluto.Name = "_rdbValoreAssoluto"
        Me._rdbValoreAssoluto.Size = New System.Drawing.Size(118, 17)
        Me._rdbValoreAssoluto.TabIndex = 0
        Me._rdbValoreAssoluto.TabStop = True
        Me._rdbValoreAssoluto.Text = "in valore assoluto di"
        Me._rdbValoreAssoluto.UseVisualStyleBackColor = True
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(707, 449)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 17
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_grbProdotto
        '
        Me._grbProdotto.Controls.Add(Me._lblEuro5)
        Me._grbProdotto.Controls.Add(Me._lblEuro4)
        Me._grbProdotto.Controls.Add(Me._lblEuro3)
        Me._grbProdotto.Controls.Add(Me._lblEuro2)
        Me._grbProdotto.Controls.Add(Me._lblEuro1)
        Me._grbProdotto.Controls.Add(Me._lblPrezzi)
        Me._grbProdotto.Controls.Add(Me._lblPrezzo5)
        Me._grbProdotto.Controls.Add(Me._lblPrz5)
        Me._grbProdotto.Controls.Add(Me._lblPrezzo4)
        Me._grbProdotto.Controls.Add(Me._lblPrz4)
        Me._grbProdotto.Controls.Add(Me._lblPrz3)
        Me._grbProdotto.Controls.Add(Me._lblPrezzo3)
        Me._grbProdotto.Controls.Add(Me._lblPrz2)
        Me._grbProdotto.Controls.Add(Me._lblPrz1)
        Me._grbProdotto.Controls.Add(Me._lblPrezzo2)
        Me._grbProdotto.Controls.Add(Me._lblDescrizioneProdotto)
        Me._grbProdotto.Controls.Add(Me._lblDescProdotto)
        Me._grbProdotto.Controls.Add(Me._lblPrezzo1)
        Me._grbProdotto.ForeColor = System.Drawing.Color.White
        Me._grbProdotto.Location = New System.Drawing.Point(462, 12)
        Me._grbProdotto.Name = "_grbProdotto"
        Me._grbProdotto.Size = New System.Drawing.Size(317, 224)
        Me._grbProdotto.TabIndex = 10
        Me._grbProdotto.TabStop = False
        Me._grbProdotto.Text = "Informazioni del prodotto"
        '
        '_lblEuro5
        '
        Me._lblEuro5.AutoSize = True
        Me._lblEuro5.Location = New System.Drawing.Point(276, 186)
        Me._lblEuro5.Name = "_lblEuro5"
        Me._lblEuro5.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro5.TabIndex = 17
        Me._lblEuro5.Text = "€"
        '
        '_lblEuro4
        '
        Me._lblEuro4.AutoSize = True
        Me._lblEuro4.Location = New System.Drawing.Point(276, 163)
        Me._lblEuro4.Name = "_lblEuro4"
        Me._lblEuro4.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro4.TabIndex = 14
        Me._lblEuro4.Text = "€"
        '
        '_lblEuro3
        '
        Me._lblEuro3.AutoSize = True
        Me._lblEuro3.Location = New System.Drawing.Point(277, 140)
        Me._lblEuro3.Name = "_lblEuro3"
        Me._lblEuro3.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro3.TabIndex = 11
        Me._lblEuro3.Text = "€"
        '
        '_lblEuro2
        '
        Me._lblEuro2.AutoSize = True
        Me._lblEuro2.Location = New System.Drawing.Point(277, 117)
        Me._lblEuro2.Name = "_lblEuro2"
        Me._lblEuro2.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro2.TabIndex = 8
        Me._lblEuro2.Text = "€"
        '
        '_lblEuro1
        '
        Me._lblEuro1.AutoSize = True
        Me._lblEuro1.Location = New System.Drawing.Point(277, 94)
        Me._lblEuro1.Name = "_lblEuro1"
        Me._lblEuro1.Size = New System.Drawing.Size(13, 13)
        Me._lblEuro1.TabIndex = 5
        Me._lblEuro1.Text = "€"
        '
        '_lblPrezzi
        '
        Me._lblPrezzi.AutoSize = True
        Me._lblPrezzi.Location = New System.Drawing.Point(15, 140)
        Me._lblPrezzi.Name = "_lblPrezzi"
        Me._lblPrezzi.Size = New System.Drawing.Size(44, 13)
        Me._lblPrezzi.TabIndex = 2
        Me._lblPrezzi.Text = "Prezzi..."
        '
        '_lblPrezzo5
        '
        Me._lblPrezzo5.BackColor = System.Drawing.SystemColors.Window
        Me._lblPrezzo5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzo5.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzo5.Location = New System.Drawing.Point(120, 179)
        Me._lblPrezzo5.Name = "_lblPrezzo5"
        Me._lblPrezzo5.Size = New System.Drawing.Size(150, 20)
        Me._lblPrezzo5.TabIndex = 16
        Me._lblPrezzo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblPrz5
        '
        Me._lblPrz5.AutoSize = True
        Me._lblPrz5.Location = New System.Drawing.Point(65, 186)
        Me._lblPrz5.Name = "_lblPrz5"
        Me._lblPrz5.Size = New System.Drawing.Size(42, 13)
        Me._lblPrz5.TabIndex = 15
        Me._lblPrz5.Text = "listino 5"
        '
        '_lblPrezzo4
        '
        Me._lblPrezzo4.BackColor = System.Drawing.SystemColors.Window
        Me._lblPrezzo4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzo4.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzo4.Location = New System.Drawing.Point(120, 156)
        Me._lblPrezzo4.Name = "_lblPrezzo4"
        Me._lblPrezzo4.Size = New System.Drawing.Size(150, 20)
        Me._lblPrezzo4.TabIndex = 13
        Me._lblPrezzo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblPrz4
        '
        Me._lblPrz4.AutoSize = True
        Me._lblPrz4.Location = New System.Drawing.Point(65, 163)
        Me._lblPrz4.Name = "_lblPrz4"
        Me._lblPrz4.Size = New System.Drawing.Size(42, 13)
        Me._lblPrz4.TabIndex = 12
        Me._lblPrz4.Text = "listino 4"
        '
        '_lblPrz3
        '
        Me._lblPrz3.AutoSize = True
        Me._lblPrz3.Location = New System.Drawing.Point(65, 140)
        Me._lblPrz3.Name = "_lblPrz3"
        Me._lblPrz3.Size = New System.Drawing.Size(42, 13)
        Me._lblPrz3.TabIndex = 9
        Me._lblPrz3.Text = "listino 3"
        '
        '_lblPrezzo3
        '
        Me._lblPrezzo3.BackColor = System.Drawing.SystemColors.Window
        Me._lblPrezzo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzo3.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzo3.Location = New System.Drawing.Point(120, 133)
        Me._lblPrezzo3.Name = "_lblPrezzo3"
        Me._lblPrezzo3.Size = New System.Drawing.Size(150, 20)
        Me._lblPrezzo3.TabIndex = 10
        Me._lblPrezzo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblPrz2
        '
        Me._lblPrz2.AutoSize = True
        Me._lblPrz2.Location = New System.Drawing.Point(65, 117)
        Me._lblPrz2.Name = "_lblPrz2"
        Me._lblPrz2.Size = New System.Drawing.Size(42, 13)
        Me._lblPrz2.TabIndex = 6
        Me._lblPrz2.Text = "listino 2"
        '
        '_lblPrz1
        '
        Me._lblPrz1.AutoSize = True
        Me._lblPrz1.Location = New System.Drawing.Point(65, 94)
        Me._lblPrz1.Name = "_lblPrz1"
        Me._lblPrz1.Size = New System.Drawing.Size(42, 13)
        Me._lblPrz1.TabIndex = 3
        Me._lblPrz1.Text = "listino 1"
        '
        '_lblPrezzo2
        '
        Me._lblPrezzo2.BackColor = System.Drawing.SystemColors.Window
        Me._lblPrezzo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzo2.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzo2.Location = New System.Drawing.Point(120, 110)
        Me._lblPrezzo2.Name = "_lblPrezzo2"
        Me._lblPrezzo2.Size = New System.Drawing.Size(150, 20)
        Me._lblPrezzo2.TabIndex = 7
        Me._lblPrezzo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescrizioneProdotto
        '
        Me._lblDescrizioneProdotto.BackColor = System.Drawing.SystemColors.Window
        Me._lblDescrizioneProdotto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDescrizioneProdotto.ForeColor = System.Drawing.Color.Black
        Me._lblDescrizioneProdotto.Location = New System.Drawing.Point(18, 53)
        Me._lblDescrizioneProdotto.Name = "_lblDescrizioneProdotto"
        Me._lblDescrizioneProdotto.Size = New System.Drawing.Size(283, 21)
        Me._lblDescrizioneProdotto.TabIndex = 1
        Me._lblDescrizioneProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescProdotto
        '
        Me._lblDescProdotto.AutoSize = True
        Me._lblDescProdotto.Location = New System.Drawing.Point(15, 31)
        Me._lblDescProdotto.Name = "_lblDescProdotto"
        Me._lblDescProdotto.Size = New System.Drawing.Size(104, 13)
        Me._lblDescProdotto.TabIndex = 0
        Me._lblDescProdotto.Text = "Descrizione prodotto"
        '
        '_lblPrezzo1
        '
        Me._lblPrezzo1.BackColor = System.Drawing.SystemColors.Window
        Me._lblPrezzo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzo1.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzo1.Location = New System.Drawing.Point(120, 87)
        Me._lblPrezzo1.Name = "_lblPrezzo1"
        Me._lblPrezzo1.Size = New System.Drawing.Size(150, 20)
        Me._lblPrezzo1.TabIndex = 4
        Me._lblPrezzo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_grbModalita
        '
        Me._grbModalita.Controls.Add(Me._lblConfezione)
        Me._grbModalita.Controls.Add(Me._lblArticolo)
        Me._grbModalita.Controls.Add(Me._lblCodiceProdotto)
        Me._grbModalita.Controls.Add(Me._cmbCategoria)
        Me._grbModalita.Controls.Add(Me._cmbGruppo)
        Me._grbModalita.Controls.Add(Me._cmbSettore)
        Me._grbModalita.Controls.Add(Me._chkConfezioniCollegate)
        Me._grbModalita.Controls.Add(Me._btnRicercaConfezione)
        Me._grbModalita.Controls.Add(Me._btnRicercaArticolo)
        Me._grbModalita.Controls.Add(Me._rdbConfezione)
        Me._grbModalita.Controls.Add(Me._rdbArticolo)
        Me._grbModalita.Controls.Add(Me._rdbCategoria)
        Me._grbModalita.Controls.Add(Me._rdbGruppo)
        Me._grbModalita.Controls.Add(Me._rdbSettore)
        Me._grbModalita.Controls.Add(Me._rdbTutti)
        Me._grbModalita.ForeColor = System.Drawing.Color.White
        Me._grbModalita.Location = New System.Drawing.Point(12, 12)
        Me._grbModalita.Name = "_grbModalita"
        Me._grbModalita.Size = New System.Drawing.Size(444, 224)
        Me._grbModalita.TabIndex = 9
        Me._grbModalita.TabStop = False
        Me._grbModalita.Text = "Prezzi di vendita in modifica"
        '
        '_lblConfezione
        '
        Me._lblConfezione.BackColor = System.Drawing.SystemColors.Window
        Me._lblConfezione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblConfezione.ForeColor = System.Drawing.Color.Black
        Me._lblConfezione.Location = New System.Drawing.Point(232, 148)
        Me._lblConfezione.Name = "_lblConfezione"
        Me._lblConfezione.Size = New System.Drawing.Size(150, 20)
        Me._lblConfezione.TabIndex = 11
        Me._lblConfezione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblArticolo
        '
        Me._lblArticolo.BackColor = System.Drawing.SystemColors.Window
        Me._lblArticolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblArticolo.Location = New System.Drawing.Point(232, 125)
        Me._lblArticolo.Name = "_lblArticolo"
        Me._lblArticolo.Size = New System.Drawing.Size(150, 20)
        Me._lblArticolo.TabIndex = 8
        Me._lblArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblCodiceProdotto
        '
        Me._lblCodiceProdotto.BackColor = System.Drawing.Color.Red
        Me._lblCodiceProdotto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodiceProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceProdotto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCodiceProdotto.Location = New System.Drawing.Point(15, 188)
        Me._lblCodiceProdotto.Name = "_lblCodiceProdotto"
        Me._lblCodiceProdotto.Size = New System.Drawing.Size(150, 20)
        Me._lblCodiceProdotto.TabIndex = 13
        Me._lblCodiceProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceProdotto.Visible = False
        '
        '_cmbCategoria
        '
        Me._cmbCategoria.ForeColor = System.Drawing.Color.Black
        Me._cmbCategoria.FormattingEnabled = True
        Me._cmbCategoria.Location = New System.Drawing.Point(232, 102)
        Me._cmbCategoria.Name = "_cmbCategoria"
        Me._cmbCategoria.Size = New System.Drawing.Size(150, 21)
        Me._cmbCategoria.TabIndex = 6
        '
        '_cmbGruppo
        '
        Me._cmbGruppo.ForeColor = System.Drawing.Color.Black
        Me._cmbGruppo.FormattingEnabled = True
        Me._cmbGruppo.Location = New System.Drawing.Point(232, 79)
        Me._cmbGruppo.Name = "_cmbGruppo"
        Me._cmbGruppo.Size = New System.Drawing.Size(150, 21)
        Me._cmbGruppo.TabIndex = 4
        '
        '_cmbSettore
        '
        Me._cmbSettore.ForeColor = System.Drawing.Color.Black
        Me._cmbSettore.FormattingEnabled = True
        Me._cmbSettore.Location = New System.Drawing.Point(232, 56)
        Me._cmbSettore.Name = "_cmbSettore"
        Me._cmbSettore.Size = New System.Drawing.Size(150, 21)
        Me._cmbSettore.TabIndex = 2
        '
        '_chkConfezioniCollegate
        '
        Me._chkConfezioniCollegate.AutoSize = True
        Me._chkConfezioniCollegate.Location = New System.Drawing.Point(181, 191)
        Me._chkConfezioniCollegate.Name = "_chkConfezioniCollegate"
        Me._chkConfezioniCollegate.Size = New System.Drawing.Size(214, 17)
        Me._chkConfezioniCollegate.TabIndex = 14
        Me._chkConfezioniCollegate.Text = "Aggiorna le confezioni legate agli articoli"
        Me._chkConfezioniCollegate.UseVisualStyleBackColor = True
        '
        '_btnRicercaConfezione
        '
        Me._btnRicercaConfezione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRicercaConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnRicercaConfezione.ForeColor = System.Drawing.Color.White
        Me._btnRicercaConfezione.Location = New System.Drawing.Point(388, 148)
        Me._btnRicercaConfezione.Name = "_btnRicercaConfezione"
        Me._btnRicercaConfezione.Size = New System.Drawing.Size(40, 20)
        Me._btnRicercaConfezione.TabIndex = 12
        Me._btnRicercaConfezione.Text = "..."
        Me._btnRicercaConfezione.UseVisualStyleBackColor = False
        '
        '_btnRicercaArticolo
        '
        Me._btnRicercaArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRicercaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnRicercaArticolo.ForeColor = System.Drawing.Color.White
        Me._btnRicercaArticolo.Location = New System.Drawing.Point(388, 125)
        Me._btnRicercaArticolo.Name = "_btnRicercaArticolo"
        Me._btnRicercaArticolo.Size = New System.Drawing.Size(40, 20)
        Me._btnRicercaArticolo.TabIndex = 9
        Me._btnRicercaArticolo.Text = "..."
        Me._btnRicercaArticolo.UseVisualStyleBackColor = False
        '
        '_rdbConfezione
        '
        Me._rdbConfezione.AutoSize = True
        Me._rdbConfezione.Location = New System.Drawing.Point(18, 149)
        Me._rdbConfezione.Name = "_rdbConfezione"
        Me._rdbConfezione.Size = New System.Drawing.Size(156, 17)
        Me._rdbConfezione.TabIndex = 10
        Me._rdbConfezione.Text = "Soltanto la CONFEZIONE..."
        Me._rdbConfezione.UseVisualStyleBackColor = True
        '
        '_rdbArticolo
        '
        Me._rdbArticolo.AutoSize = True
        Me._rdbArticolo.Location = New System.Drawing.Point(18, 126)
        Me._rdbArticolo.Name = "_rdbArticolo"
        Me._rdbArticolo.Size = New System.Drawing.Size(137, 17)
        Me._rdbArticolo.TabIndex = 7
        Me._rdbArticolo.Text = "Soltanto l' ARTICOLO..."
        Me._rdbArticolo.UseVisualStyleBackColor = True
        '
        '_rdbCategoria
        '
        Me._rdbCategoria.AutoSize = True
        Me._rdbCategoria.Location = New System.Drawing.Point(18, 103)
        Me._rdbCategoria.Name = "_rdbCategoria"
        Me._rdbCategoria.Size = New System.Drawing.Size(191, 17)
        Me._rdbCategoria.TabIndex = 5
        Me._rdbCategoria.Text = "Tutti gli articoli della CATEGORIA..."
        Me._rdbCategoria.UseVisualStyleBackColor = True
        '
        '_rdbGruppo
        '
        Me._rdbGruppo.AutoSize = True
        Me._rdbGruppo.Location = New System.Drawing.Point(18, 80)
        Me._rdbGruppo.Name = "_rdbGruppo"
        Me._rdbGruppo.Size = New System.Drawing.Size(167, 17)
        Me._rdbGruppo.TabIndex = 3
        Me._rdbGruppo.Text = "Tutti gli articoli del GRUPPO..."
        Me._rdbGruppo.UseVisualStyleBackColor = True
        '
        '_rdbSettore
        '
        Me._rdbSettore.AutoSize = True
        Me._rdbSettore.Location = New System.Drawing.Point(18, 57)
        Me._rdbSettore.Name = "_rdbSettore"
        Me._rdbSettore.Size = New System.Drawing.Size(172, 17)
        Me._rdbSettore.TabIndex = 1
        Me._rdbSettore.Text = "Tutti gli articoli del SETTORE..."
        Me._rdbSettore.UseVisualStyleBackColor = True
        '
        '_rdbTutti
        '
        Me._rdbTutti.AutoSize = True
        Me._rdbTutti.Checked = True
        Me._rdbTutti.Location = New System.Drawing.Point(18, 34)
        Me._rdbTutti.Name = "_rdbTutti"
        Me._rdbTutti.Size = New System.Drawing.Size(92, 17)
        Me._rdbTutti.TabIndex = 0
        Me._rdbTutti.TabStop = True
        Me._rdbTutti.Text = "Tutti gli articoli"
        Me._rdbTutti.UseVisualStyleBackColor = True
        '
        '_grbListini
        '
        Me._grbListini.Controls.Add(Me._txtDenominazioneListino)
        Me._grbListini.Controls.Add(Me._btnAggiornaDenominazione)
        Me._grbListini.Controls.Add(Me._btnCorrente)
        Me._grbListini.Controls.Add(Me._rdbListino5)
        Me._grbListini.Controls.Add(Me._rdbListino4)
        Me._grbListini.Controls.Add(Me._rdbListino3)
        Me._grbListini.Controls.Add(Me._rdbListino2)
        Me._grbListini.Controls.Add(Me._rdbListino1)
        Me._grbListini.ForeColor = System.Drawing.Color.White
        Me._grbListini.Location = New System.Drawing.Point(12, 242)
        Me._grbListini.Name = "_grbListini"
        Me._grbListini.Size = New System.Drawing.Size(444, 194)
        Me._grbListini.TabIndex = 11
        Me._grbListini.TabStop = False
        Me._grbListini.Text = "Listino in modifica"
        '
        '_txtDenominazioneListino
        '
        Me._txtDenominazioneListino.BackColor = System.Drawing.SystemColors.Window
        Me._txtDenominazioneListino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazioneListino.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazioneListino.Location = New System.Drawing.Point(32, 91)
        Me._txtDenominazioneListino.MaxLength = 10
        Me._txtDenominazioneListino.Name = "_txtDenominazioneListino"
        Me._txtDenominazioneListino.Size = New System.Drawing.Size(377, 20)
        Me._txtDenominazioneListino.TabIndex = 5
        '
        '_btnAggiornaDenominazione
        '
        Me._btnAggiornaDenominazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiornaDenominazione.ForeColor = System.Drawing.Color.White
        Me._btnAggiornaDenominazione.Location = New System.Drawing.Point(15, 131)
        Me._btnAggiornaDenominazione.Name = "_btnAggiornaDenominazione"
        Me._btnAggiornaDenominazione.Size = New System.Drawing.Size(144, 32)
        Me._btnAggiornaDenominazione.TabIndex = 6
        Me._btnAggiornaDenominazione.Text = "Aggiorna denominazione"
        Me._btnAggiornaDenominazione.UseVisualStyleBackColor = False
        '
        '_btnCorrente
        '
        Me._btnCorrente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCorrente.ForeColor = System.Drawing.Color.White
        Me._btnCorrente.Location = New System.Drawing.Point(285, 131)
        Me._btnCorrente.Name = "_btnCorrente"
        Me._btnCorrente.Size = New System.Drawing.Size(143, 32)
        Me._btnCorrente.TabIndex = 7
        Me._btnCorrente.Text = "Imposta corrente"
        Me._btnCorrente.UseVisualStyleBackColor = False
        '
        '_rdbListino5
        '
        Me._rdbListino5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdbListino5.Location = New System.Drawing.Point(333, 45)
        Me._rdbListino5.Name = "_rdbListino5"
        Me._rdbListino5.Size = New System.Drawing.Size(70, 24)
        Me._rdbListino5.TabIndex = 4
        Me._rdbListino5.Text = "Listino 5"
        Me._rdbListino5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbListino5.UseVisualStyleBackColor = False
        '
        '_rdbListino4
        '
        Me._rdbListino4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdbListino4.Location = New System.Drawing.Point(260, 45)
        Me._rdbListino4.Name = "_rdbListino4"
        Me._rdbListino4.Size = New System.Drawing.Size(70, 24)
        Me._rdbListino4.TabIndex = 3
        Me._rdbListino4.Text = "Listino 4"
        Me._rdbListino4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbListino4.UseVisualStyleBackColor = False
        '
        '_rdbListino3
        '
        Me._rdbListino3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdbListino3.Location = New System.Drawing.Point(187, 45)
        Me._rdbListino3.Name = "_rdbListino3"
        Me._rdbListino3.Size = New System.Drawing.Size(70, 24)
        Me._rdbListino3.TabIndex = 2
        Me._rdbListino3.Text = "Listino 3"
        Me._rdbListino3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbListino3.UseVisualStyleBackColor = False
        '
        '_rdbListino2
        '
        Me._rdbListino2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdbListino2.Location = New System.Drawing.Point(114, 45)
        Me._rdbListino2.Name = "_rdbListino2"
        Me._rdbListino2.Size = New System.Drawing.Size(70, 24)
        Me._rdbListino2.TabIndex = 1
        Me._rdbListino2.Text = "Listino 2"
        Me._rdbListino2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbListino2.UseVisualStyleBackColor = False
        '
        '_rdbListino1
        '
        Me._rdbListino1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdbListino1.Checked = True
        Me._rdbListino1.Location = New System.Drawing.Point(41, 45)
        Me._rdbListino1.Name = "_rdbListino1"
        Me._rdbListino1.Size = New System.Drawing.Size(70, 24)
        Me._rdbListino1.TabIndex = 0
        Me._rdbListino1.TabStop = True
        Me._rdbListino1.Text = "Listino 1"
        Me._rdbListino1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbListino1.UseVisualStyleBackColor = False
        '
        'A022_Listini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(793, 498)
        Me.Controls.Add(Me._lblDescGiallo)
        Me.Controls.Add(Me._lblDescRosso)
        Me.Controls.Add(Me._lblGiallo)
        Me.Controls.Add(Me._lblRosso)
        Me.Controls.Add(Me._grbVariazione)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._grbProdotto)
        Me.Controls.Add(Me._grbModalita)
        Me.Controls.Add(Me._grbListini)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbVariazione.ResumeLayout(False)
        Me._grbVariazione.PerformLayout()
        Me._panAssolutoPercentuale.ResumeLayout(False)
        Me._panAssolutoPercentuale.PerformLayout()
        Me._grbProdotto.ResumeLayout(False)
        Me._grbProdotto.PerformLayout()
        Me._grbModalita.ResumeLayout(False)
        Me._grbModalita.PerformLayout()
        Me._grbListini.ResumeLayout(False)
        Me._grbListini.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblDescGiallo As System.Windows.Forms.Label
    Friend WithEvents _lblDescRosso As System.Windows.Forms.Label
    Friend WithEvents _lblGiallo As System.Windows.Forms.Label
    Friend WithEvents _lblRosso As System.Windows.Forms.Label
    Friend WithEvents _grbVariazione As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbEliminaPrezzo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCopiaDaCorrente As System.Windows.Forms.RadioButton
    Friend WithEvents _chkArrotonda As System.Windows.Forms.CheckBox
    Friend WithEvents _btnAggiorna As System.Windows.Forms.Button
    Friend WithEvents _rdbImpostaPrezzo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbDecrementaPrezzo As System.Windows.Forms.RadioButton
    Friend WithEvents _lblEuroPercentuale As System.Windows.Forms.Label
    Friend WithEvents _rdbIncrementaPrezzo As System.Windows.Forms.RadioButton
    Friend WithEvents _txtVariazione As System.Windows.Forms.TextBox
    Friend WithEvents _panAssolutoPercentuale As System.Windows.Forms.Panel
    Friend WithEvents _rdbValorePercentuale As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbValoreAssoluto As System.Windows.Forms.RadioButton
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _grbProdotto As System.Windows.Forms.GroupBox
    Friend WithEvents _lblEuro5 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro4 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro3 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro2 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro1 As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzi As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzo5 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz5 As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzo4 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz4 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz3 As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzo3 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz2 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz1 As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzo2 As System.Windows.Forms.Label
    Friend WithEvents _lblDescrizioneProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblDescProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzo1 As System.Windows.Forms.Label
    Friend WithEvents _grbModalita As System.Windows.Forms.GroupBox
    Friend WithEvents _lblConfezione As System.Windows.Forms.Label
    Friend WithEvents _lblArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents _cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbGruppo As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbSettore As System.Windows.Forms.ComboBox
    Friend WithEvents _chkConfezioniCollegate As System.Windows.Forms.CheckBox
    Friend WithEvents _btnRicercaConfezione As System.Windows.Forms.Button
    Friend WithEvents _btnRicercaArticolo As System.Windows.Forms.Button
    Friend WithEvents _rdbConfezione As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbArticolo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbGruppo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbTutti As System.Windows.Forms.RadioButton
    Friend WithEvents _grbListini As System.Windows.Forms.GroupBox
    Friend WithEvents _txtDenominazioneListino As System.Windows.Forms.TextBox
    Friend WithEvents _btnAggiornaDenominazione As System.Windows.Forms.Button
    Friend WithEvents _btnCorrente As System.Windows.Forms.Button
    Friend WithEvents _rdbListino5 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbListino4 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbListino3 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbListino2 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbListino1 As System.Windows.Forms.RadioButton
End Class
