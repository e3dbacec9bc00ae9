Partial Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._tb_impostazioni = New System.Windows.Forms.TabControl
        Me._tb_generali = New System.Windows.Forms.TabPage
        Me._gb_impogenerali = New System.Windows.Forms.GroupBox
        Me._chk_conteggio_cassa = New System.Windows.Forms.CheckBox
        Me._chk_leggi_bilance = New System.Windows.Forms.CheckBox
        Me._lbl_limite_scontrino = New System.Windows.Forms.Label
        Me._txt_limite_scontrino = New System.Windows.Forms.TextBox
        Me._chk_login = New System.Windows.Forms.CheckBox
        Me._cmb_skin = New System.Windows.Forms.ComboBox
        Me._pct = New System.Windows.Forms.PictureBox
        Me._chk_decimali = New System.Windows.Forms.CheckBox
        Me._lbl_skin = New System.Windows.Forms.Label
        Me._lbl_lingua = New System.Windows.Forms.Label
        Me._cmb_lingua = New System.Windows.Forms.ComboBox
        Me._gb_intestazione = New System.Windows.Forms.GroupBox
        Me._lbl_rag_soc = New System.Windows.Forms.Label
        Me._lbl_prov = New System.Windows.Forms.Label
        Me._lbl_via = New System.Windows.Forms.Label
        Me._txt_rag_soc = New System.Windows.Forms.TextBox
        Me._lbl_citta = New System.Windows.Forms.Label
        Me._txt_prov = New System.Windows.Forms.TextBox
        Me._lbl_cap = New System.Windows.Forms.Label
        Me._txt_citta = New System.Windows.Forms.TextBox
        Me._txt_cap = New System.Windows.Forms.TextBox
        Me._txt_via = New System.Windows.Forms.TextBox
        Me._tb_specifici = New System.Windows.Forms.TabPage
        Me._gb_valoriBollati = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me._txt_vbfax = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._txt_vb_mail = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me._txt_vb_cell = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._txt_vbcodicecliente = New System.Windows.Forms.TextBox
        Me._gb_confezioni = New System.Windows.Forms.GroupBox
        Me._txt_livello_giac = New System.Windows.Forms.TextBox
        Me._lbl_livello_giac = New System.Windows.Forms.Label
        Me._txt_n_conf = New System.Windows.Forms.TextBox
        Me._lbl_n_conf = New System.Windows.Forms.Label
        Me._gb_tabacchi = New System.Windows.Forms.GroupBox
        Me._chk_esporta_su_excel = New System.Windows.Forms.CheckBox
        Me._txt_nome_file_xls = New System.Windows.Forms.TextBox
        Me._lbl_nome_file_xls = New System.Windows.Forms.Label
        Me._txt_percorso_xls = New System.Windows.Forms.TextBox
        Me._lbl_percorso_xls = New System.Windows.Forms.Label
        Me._txt_nome = New System.Windows.Forms.TextBox
        Me._txt_riv = New System.Windows.Forms.TextBox
        Me._lbl_riv = New System.Windows.Forms.Label
        Me._txt_comune = New System.Windows.Forms.TextBox
        Me._txt_cognome = New System.Windows.Forms.TextBox
        Me._txt_tel = New System.Windows.Forms.TextBox
        Me._txt_codcliente = New System.Windows.Forms.TextBox
        Me._txt_deposito = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me._lbl_tel = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me._lbl_comune = New System.Windows.Forms.Label
        Me._lbl_codcliente = New System.Windows.Forms.Label
        Me._lbl_deposito = New System.Windows.Forms.Label
        Me._tb_specifici2 = New System.Windows.Forms.TabPage
        Me._gb_ordiniFast = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._cmb_documenti = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me._txt_immagine = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me._txt_nomePulsante = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me._txt_ggArrivo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._txt_castelletto = New System.Windows.Forms.TextBox
        Me._chk_reintegro = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._txt_ggFabbisogno = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._cmb_tiporiordino = New System.Windows.Forms.ComboBox
        Me._txt_ggStatistica = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._cmb_fornitore = New System.Windows.Forms.ComboBox
        Me._bn_inserisci = New System.Windows.Forms.Button
        Me._dgv_ordini_fast = New System.Windows.Forms.DataGridView
        Me._gb_funzioni = New System.Windows.Forms.GroupBox
        Me._cmb_turno = New System.Windows.Forms.ComboBox
        Me._cmb_documento = New System.Windows.Forms.ComboBox
        Me._lbl_documento = New System.Windows.Forms.Label
        Me._chk_log_assenti = New System.Windows.Forms.CheckBox
        Me._chk_sconto_esenti = New System.Windows.Forms.CheckBox
        Me._lbl_turno = New System.Windows.Forms.Label
        Me._chk_comande = New System.Windows.Forms.CheckBox
        Me._tb_operazioniArchivi = New System.Windows.Forms.TabPage
        Me._gb_annullaDocumento = New System.Windows.Forms.GroupBox
        Me._cmb_tipoDoc = New System.Windows.Forms.ComboBox
        Me._NumDoc = New System.Windows.Forms.Label
        Me._tipoDoc = New System.Windows.Forms.Label
        Me._txt_numero_doc = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnAggiorna = New System.Windows.Forms.Button
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me._tb_impostazioni.SuspendLayout()
        Me._tb_generali.SuspendLayout()
        Me._gb_impogenerali.SuspendLayout()
        CType(Me._pct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_intestazione.SuspendLayout()
        Me._tb_specifici.SuspendLayout()
        Me._gb_valoriBollati.SuspendLayout()
        Me._gb_confezioni.SuspendLayout()
        Me._gb_tabacchi.SuspendLayout()
        Me._tb_specifici2.SuspendLayout()
        Me._gb_ordiniFast.SuspendLayout()
        CType(Me._dgv_ordini_fast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_funzioni.SuspendLayout()
        Me._tb_operazioniArchivi.SuspendLayout()
        Me._gb_annullaDocumento.SuspendLayout()
        Me.SuspendLayout()
        '
        '_tb_impostazioni
        '
        Me._tb_impostazioni.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me._tb_impostazioni.Controls.Add(Me._tb_generali)
        Me._tb_impostazioni.Controls.Add(Me._tb_specifici)
        Me._tb_impostazioni.Controls.Add(Me._tb_specifici2)
        Me._tb_impostazioni.Controls.Add(Me._tb_operazioniArchivi)
        Me._tb_impostazioni.ItemSize = New System.Drawing.Size(253, 32)
        Me._tb_impostazioni.Location = New System.Drawing.Point(8, 1)
        Me._tb_impostazioni.Name = "_tb_impostazioni"
        Me._tb_impostazioni.Padding = New System.Drawing.Point(20, 10)
        Me._tb_impostazioni.SelectedIndex = 0
        Me._tb_impostazioni.Size = New System.Drawing.Size(522, 412)
        Me._tb_impostazioni.TabIndex = 0
        '
        '_tb_generali
        '
        Me._tb_generali.Controls.Add(Me._gb_impogenerali)
        Me._tb_generali.Controls.Add(Me._gb_intestazione)
        Me._tb_generali.Location = New System.Drawing.Point(4, 36)
        Me._tb_generali.Name = "_tb_generali"
        Me._tb_generali.Padding = New System.Windows.Forms.Padding(3)
        Me._tb_generali.Size = New System.Drawing.Size(514, 372)
        Me._tb_generali.TabIndex = 0
        Me._tb_generali.Text = "Generali"
        Me._tb_generali.UseVisualStyleBackColor = True
        '
        '_gb_impogenerali
        '
        Me._gb_impogenerali.Controls.Add(Me._chk_conteggio_cassa)
        Me._gb_impogenerali.Controls.Add(Me._chk_leggi_bilance)
        Me._gb_impogenerali.Controls.Add(Me._lbl_limite_scontrino)
        Me._gb_impogenerali.Controls.Add(Me._txt_limite_scontrino)
        Me._gb_impogenerali.Controls.Add(Me._chk_login)
        Me._gb_impogenerali.Controls.Add(Me._cmb_skin)
        Me._gb_impogenerali.Controls.Add(Me._pct)
        Me._gb_impogenerali.Controls.Add(Me._chk_decimali)
        Me._gb_impogenerali.Controls.Add(Me._lbl_skin)
        Me._gb_impogenerali.Controls.Add(Me._lbl_lingua)
        Me._gb_impogenerali.Controls.Add(Me._cmb_lingua)
        Me._gb_impogenerali.Location = New System.Drawing.Point(6, 164)
        Me._gb_impogenerali.Name = "_gb_impogenerali"
        Me._gb_impogenerali.Size = New System.Drawing.Size(503, 202)
        Me._gb_impogenerali.TabIndex = 22
        Me._gb_impogenerali.TabStop = False
        Me._gb_impogenerali.Text = "Impostazioni Generali"
        '
        '_chk_conteggio_cassa
        '
        Me._chk_conteggio_cassa.AutoSize = True
        Me._chk_conteggio_cassa.Location = New System.Drawing.Point(102, 130)
        Me._chk_conteggio_cassa.Name = "_chk_conteggio_cassa"
        Me._chk_conteggio_cassa.Size = New System.Drawing.Size(137, 17)
        Me._chk_conteggio_cassa.TabIndex = 25
        Me._chk_conteggio_cassa.Text = "Abilita Conteggio Cassa"
        Me._chk_conteggio_cassa.UseVisualStyleBackColor = True
        '
        '_chk_leggi_bilance
        '
        Me._chk_leggi_bilance.AutoSize = True
        Me._chk_leggi_bilance.Location = New System.Drawing.Point(121, 108)
        Me._chk_leggi_bilance.Name = "_chk_leggi_bilance"
        Me._chk_leggi_bilance.Size = New System.Drawing.Size(107, 17)
        Me._chk_leggi_bilance.TabIndex = 24
        Me._chk_leggi_bilance.Text = "Leggi BC Bilance"
        Me._chk_leggi_bilance.UseVisualStyleBackColor = True
        '
        '_lbl_limite_scontrino
        '
        Me._lbl_limite_scontrino.AutoSize = True
        Me._lbl_limite_scontrino.Location = New System.Drawing.Point(6, 155)
        Me._lbl_limite_scontrino.Name = "_lbl_limite_scontrino"
        Me._lbl_limite_scontrino.Size = New System.Drawing.Size(113, 13)
        Me._lbl_limite_scontrino.TabIndex = 23
        Me._lbl_limite_scontrino.Text = "Limite Totale scontrino"
        '
        '_txt_limite_scontrino
        '
        Me._txt_limite_scontrino.Location = New System.Drawing.Point(9, 173)
        Me._txt_limite_scontrino.Name = "_txt_limite_scontrino"
        Me._txt_limite_scontrino.Size = New System.Drawing.Size(161, 20)
        Me._txt_limite_scontrino.TabIndex = 22
        '
        '_chk_login
        '
        Me._chk_login.AutoSize = True
        Me._chk_login.Location = New System.Drawing.Point(9, 130)
        Me._chk_login.Name = "_chk_login"
        Me._chk_login.Size = New System.Drawing.Size(83, 17)
        Me._chk_login.TabIndex = 21
        Me._chk_login.Text = "Abilita Login"
        Me._chk_login.UseVisualStyleBackColor = True
        Me._chk_login.Visible = False
        '
        '_cmb_skin
        '
        Me._cmb_skin.FormattingEnabled = True
        Me._cmb_skin.Location = New System.Drawing.Point(9, 32)
        Me._cmb_skin.Name = "_cmb_skin"
        Me._cmb_skin.Size = New System.Drawing.Size(161, 21)
        Me._cmb_skin.TabIndex = 0
        '
        '_pct
        '
        Me._pct.Location = New System.Drawing.Point(245, 13)
        Me._pct.Name = "_pct"
        Me._pct.Size = New System.Drawing.Size(250, 183)
        Me._pct.TabIndex = 2
        Me._pct.TabStop = False
        '
        '_chk_decimali
        '
        Me._chk_decimali.AutoSize = True
        Me._chk_decimali.Location = New System.Drawing.Point(9, 108)
        Me._chk_decimali.Name = "_chk_decimali"
        Me._chk_decimali.Size = New System.Drawing.Size(106, 17)
        Me._chk_decimali.TabIndex = 20
        Me._chk_decimali.Text = "Abilita 4 Decimali"
        Me._chk_decimali.UseVisualStyleBackColor = True
        '
        '_lbl_skin
        '
        Me._lbl_skin.AutoSize = True
        Me._lbl_skin.Location = New System.Drawing.Point(6, 16)
        Me._lbl_skin.Name = "_lbl_skin"
        Me._lbl_skin.Size = New System.Drawing.Size(28, 13)
        Me._lbl_skin.TabIndex = 1
        Me._lbl_skin.Text = "Skin"
        '
        '_lbl_lingua
        '
        Me._lbl_lingua.AutoSize = True
        Me._lbl_lingua.Location = New System.Drawing.Point(8, 58)
        Me._lbl_lingua.Name = "_lbl_lingua"
        Me._lbl_lingua.Size = New System.Drawing.Size(39, 13)
        Me._lbl_lingua.TabIndex = 3
        Me._lbl_lingua.Text = "Lingua"
        '
        '_cmb_lingua
        '
        Me._cmb_lingua.FormattingEnabled = True
        Me._cmb_lingua.Location = New System.Drawing.Point(9, 75)
        Me._cmb_lingua.Name = "_cmb_lingua"
        Me._cmb_lingua.Size = New System.Drawing.Size(161, 21)
        Me._cmb_lingua.TabIndex = 4
        '
        '_gb_intestazione
        '
        Me._gb_intestazione.Controls.Add(Me._lbl_rag_soc)
        Me._gb_intestazione.Controls.Add(Me._lbl_prov)
        Me._gb_intestazione.Controls.Add(Me._lbl_via)
        Me._gb_intestazione.Controls.Add(Me._txt_rag_soc)
        Me._gb_intestazione.Controls.Add(Me._lbl_citta)
        Me._gb_intestazione.Controls.Add(Me._txt_prov)
        Me._gb_intestazione.Controls.Add(Me._lbl_cap)
        Me._gb_intestazione.Controls.Add(Me._txt_citta)
        Me._gb_intestazione.Controls.Add(Me._txt_cap)
        Me._gb_intestazione.Controls.Add(Me._txt_via)
        Me._gb_intestazione.Location = New System.Drawing.Point(6, 6)
        Me._gb_intestazione.Name = "_gb_intestazione"
        Me._gb_intestazione.Size = New System.Drawing.Size(503, 152)
        Me._gb_intestazione.TabIndex = 19
        Me._gb_intestazione.TabStop = False
        Me._gb_intestazione.Text = "Intestazione Software e Documenti"
        '
        '_lbl_rag_soc
        '
        Me._lbl_rag_soc.AutoSize = True
        Me._lbl_rag_soc.Location = New System.Drawing.Point(6, 18)
        Me._lbl_rag_soc.Name = "_lbl_rag_soc"
        Me._lbl_rag_soc.Size = New System.Drawing.Size(85, 13)
        Me._lbl_rag_soc.TabIndex = 5
        Me._lbl_rag_soc.Text = "Ragione Sociale"
        '
        '_lbl_prov
        '
        Me._lbl_prov.AutoSize = True
        Me._lbl_prov.Location = New System.Drawing.Point(352, 60)
        Me._lbl_prov.Name = "_lbl_prov"
        Me._lbl_prov.Size = New System.Drawing.Size(51, 13)
        Me._lbl_prov.TabIndex = 18
        Me._lbl_prov.Text = "Provincia"
        '
        '_lbl_via
        '
        Me._lbl_via.AutoSize = True
        Me._lbl_via.Location = New System.Drawing.Point(4, 58)
        Me._lbl_via.Name = "_lbl_via"
        Me._lbl_via.Size = New System.Drawing.Size(22, 13)
        Me._lbl_via.TabIndex = 6
        Me._lbl_via.Text = "Via"
        '
        '_txt_rag_soc
        '
        Me._txt_rag_soc.Location = New System.Drawing.Point(7, 34)
        Me._txt_rag_soc.Name = "_txt_rag_soc"
        Me._txt_rag_soc.Size = New System.Drawing.Size(490, 20)
        Me._txt_rag_soc.TabIndex = 7
        '
        '_lbl_citta
        '
        Me._lbl_citta.AutoSize = True
        Me._lbl_citta.Location = New System.Drawing.Point(112, 100)
        Me._lbl_citta.Name = "_lbl_citta"
        Me._lbl_citta.Size = New System.Drawing.Size(28, 13)
        Me._lbl_citta.TabIndex = 16
        Me._lbl_citta.Text = "Città"
        '
        '_txt_prov
        '
        Me._txt_prov.Location = New System.Drawing.Point(355, 75)
        Me._txt_prov.Name = "_txt_prov"
        Me._txt_prov.Size = New System.Drawing.Size(142, 20)
        Me._txt_prov.TabIndex = 8
        '
        '_lbl_cap
        '
        Me._lbl_cap.AutoSize = True
        Me._lbl_cap.Location = New System.Drawing.Point(6, 98)
        Me._lbl_cap.Name = "_lbl_cap"
        Me._lbl_cap.Size = New System.Drawing.Size(26, 13)
        Me._lbl_cap.TabIndex = 15
        Me._lbl_cap.Text = "Cap"
        '
        '_txt_citta
        '
        Me._txt_citta.Location = New System.Drawing.Point(115, 116)
        Me._txt_citta.Name = "_txt_citta"
        Me._txt_citta.Size = New System.Drawing.Size(382, 20)
        Me._txt_citta.TabIndex = 9
        '
        '_txt_cap
        '
        Me._txt_cap.Location = New System.Drawing.Point(7, 116)
        Me._txt_cap.Name = "_txt_cap"
        Me._txt_cap.Size = New System.Drawing.Size(100, 20)
        Me._txt_cap.TabIndex = 10
        '
        '_txt_via
        '
        Me._txt_via.Location = New System.Drawing.Point(7, 75)
        Me._txt_via.Name = "_txt_via"
        Me._txt_via.Size = New System.Drawing.Size(337, 20)
        Me._txt_via.TabIndex = 11
        '
        '_tb_specifici
        '
        Me._tb_specifici.Controls.Add(Me._gb_valoriBollati)
        Me._tb_specifici.Controls.Add(Me._gb_confezioni)
        Me._tb_specifici.Controls.Add(Me._gb_tabacchi)
        Me._tb_specifici.Cursor = System.Windows.Forms.Cursors.Default
        Me._tb_specifici.Location = New System.Drawing.Point(4, 36)
        Me._tb_specifici.Name = "_tb_specifici"
        Me._tb_specifici.Padding = New System.Windows.Forms.Padding(3)
        Me._tb_specifici.Size = New System.Drawing.Size(514, 372)
        Me._tb_specifici.TabIndex = 1
        Me._tb_specifici.Text = "Specifici I"
        Me._tb_specifici.UseVisualStyleBackColor = True
        '
        '_gb_valoriBollati
        '
        Me._gb_valoriBollati.Controls.Add(Me.Label8)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vbfax)
        Me._gb_valoriBollati.Controls.Add(Me.Label7)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vb_mail)
        Me._gb_valoriBollati.Controls.Add(Me.Label6)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vb_cell)
        Me._gb_valoriBollati.Controls.Add(Me.Label2)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vbcodicecliente)
        Me._gb_valoriBollati.Location = New System.Drawing.Point(5, 249)
        Me._gb_valoriBollati.Name = "_gb_valoriBollati"
        Me._gb_valoriBollati.Size = New System.Drawing.Size(503, 115)
        Me._gb_valoriBollati.TabIndex = 17
        Me._gb_valoriBollati.TabStop = False
        Me._gb_valoriBollati.Text = "Parametri Aggiuntivi per Richiesta valori Bollati"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Fax"
        '
        '_txt_vbfax
        '
        Me._txt_vbfax.Location = New System.Drawing.Point(7, 80)
        Me._txt_vbfax.Name = "_txt_vbfax"
        Me._txt_vbfax.Size = New System.Drawing.Size(130, 20)
        Me._txt_vbfax.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(148, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "E - mail"
        '
        '_txt_vb_mail
        '
        Me._txt_vb_mail.Location = New System.Drawing.Point(149, 39)
        Me._txt_vb_mail.Name = "_txt_vb_mail"
        Me._txt_vb_mail.Size = New System.Drawing.Size(172, 20)
        Me._txt_vb_mail.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(326, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Cellulare"
        '
        '_txt_vb_cell
        '
        Me._txt_vb_cell.Location = New System.Drawing.Point(327, 39)
        Me._txt_vb_cell.Name = "_txt_vb_cell"
        Me._txt_vb_cell.Size = New System.Drawing.Size(170, 20)
        Me._txt_vb_cell.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Codice Cliente"
        '
        '_txt_vbcodicecliente
        '
        Me._txt_vbcodicecliente.Location = New System.Drawing.Point(7, 39)
        Me._txt_vbcodicecliente.Name = "_txt_vbcodicecliente"
        Me._txt_vbcodicecliente.Size = New System.Drawing.Size(130, 20)
        Me._txt_vbcodicecliente.TabIndex = 10
        '
        '_gb_confezioni
        '
        Me._gb_confezioni.Controls.Add(Me._txt_livello_giac)
        Me._gb_confezioni.Controls.Add(Me._lbl_livello_giac)
        Me._gb_confezioni.Controls.Add(Me._txt_n_conf)
        Me._gb_confezioni.Controls.Add(Me._lbl_n_conf)
        Me._gb_confezioni.Location = New System.Drawing.Point(6, 168)
        Me._gb_confezioni.Name = "_gb_confezioni"
        Me._gb_confezioni.Size = New System.Drawing.Size(254, 75)
        Me._gb_confezioni.TabIndex = 15
        Me._gb_confezioni.TabStop = False
        Me._gb_confezioni.Text = "Scarta Confezioni"
        '
        '_txt_livello_giac
        '
        Me._txt_livello_giac.Location = New System.Drawing.Point(12, 37)
        Me._txt_livello_giac.Name = "_txt_livello_giac"
        Me._txt_livello_giac.Size = New System.Drawing.Size(49, 20)
        Me._txt_livello_giac.TabIndex = 10
        '
        '_lbl_livello_giac
        '
        Me._lbl_livello_giac.AutoSize = True
        Me._lbl_livello_giac.Location = New System.Drawing.Point(9, 21)
        Me._lbl_livello_giac.Name = "_lbl_livello_giac"
        Me._lbl_livello_giac.Size = New System.Drawing.Size(88, 13)
        Me._lbl_livello_giac.TabIndex = 9
        Me._lbl_livello_giac.Text = "Livello Giacenza "
        '
        '_txt_n_conf
        '
        Me._txt_n_conf.Location = New System.Drawing.Point(168, 37)
        Me._txt_n_conf.Name = "_txt_n_conf"
        Me._txt_n_conf.Size = New System.Drawing.Size(55, 20)
        Me._txt_n_conf.TabIndex = 12
        '
        '_lbl_n_conf
        '
        Me._lbl_n_conf.AutoSize = True
        Me._lbl_n_conf.Location = New System.Drawing.Point(165, 21)
        Me._lbl_n_conf.Name = "_lbl_n_conf"
        Me._lbl_n_conf.Size = New System.Drawing.Size(77, 13)
        Me._lbl_n_conf.TabIndex = 11
        Me._lbl_n_conf.Text = "Scarta N° conf"
        '
        '_gb_tabacchi
        '
        Me._gb_tabacchi.Controls.Add(Me._chk_esporta_su_excel)
        Me._gb_tabacchi.Controls.Add(Me._txt_nome_file_xls)
        Me._gb_tabacchi.Controls.Add(Me._lbl_nome_file_xls)
        Me._gb_tabacchi.Controls.Add(Me._txt_percorso_xls)
        Me._gb_tabacchi.Controls.Add(Me._lbl_percorso_xls)
        Me._gb_tabacchi.Controls.Add(Me._txt_nome)
        Me._gb_tabacchi.Controls.Add(Me._txt_riv)
        Me._gb_tabacchi.Controls.Add(Me._lbl_riv)
        Me._gb_tabacchi.Controls.Add(Me._txt_comune)
        Me._gb_tabacchi.Controls.Add(Me._txt_cognome)
        Me._gb_tabacchi.Controls.Add(Me._txt_tel)
        Me._gb_tabacchi.Controls.Add(Me._txt_codcliente)
        Me._gb_tabacchi.Controls.Add(Me._txt_deposito)
        Me._gb_tabacchi.Controls.Add(Me.Label14)
        Me._gb_tabacchi.Controls.Add(Me._lbl_tel)
        Me._gb_tabacchi.Controls.Add(Me.Label15)
        Me._gb_tabacchi.Controls.Add(Me._lbl_comune)
        Me._gb_tabacchi.Controls.Add(Me._lbl_codcliente)
        Me._gb_tabacchi.Controls.Add(Me._lbl_deposito)
        Me._gb_tabacchi.Location = New System.Drawing.Point(6, 6)
        Me._gb_tabacchi.Name = "_gb_tabacchi"
        Me._gb_tabacchi.Size = New System.Drawing.Size(503, 160)
        Me._gb_tabacchi.TabIndex = 0
        Me._gb_tabacchi.TabStop = False
        Me._gb_tabacchi.Text = "Logista - U88 - U88 DataFax"
        '
        '_chk_esporta_su_excel
        '
        Me._chk_esporta_su_excel.AutoSize = True
        Me._chk_esporta_su_excel.Location = New System.Drawing.Point(7, 123)
        Me._chk_esporta_su_excel.Name = "_chk_esporta_su_excel"
        Me._chk_esporta_su_excel.Size = New System.Drawing.Size(105, 17)
        Me._chk_esporta_su_excel.TabIndex = 19
        Me._chk_esporta_su_excel.Text = "Esporta su Excel"
        Me._chk_esporta_su_excel.UseVisualStyleBackColor = True
        '
        '_txt_nome_file_xls
        '
        Me._txt_nome_file_xls.Location = New System.Drawing.Point(394, 122)
        Me._txt_nome_file_xls.Name = "_txt_nome_file_xls"
        Me._txt_nome_file_xls.Size = New System.Drawing.Size(98, 20)
        Me._txt_nome_file_xls.TabIndex = 18
        '
        '_lbl_nome_file_xls
        '
        Me._lbl_nome_file_xls.AutoSize = True
        Me._lbl_nome_file_xls.Location = New System.Drawing.Point(391, 106)
        Me._lbl_nome_file_xls.Name = "_lbl_nome_file_xls"
        Me._lbl_nome_file_xls.Size = New System.Drawing.Size(101, 13)
        Me._lbl_nome_file_xls.TabIndex = 17
        Me._lbl_nome_file_xls.Text = "Nome file ordine .xls"
        '
        '_txt_percorso_xls
        '
        Me._txt_percorso_xls.Location = New System.Drawing.Point(122, 122)
        Me._txt_percorso_xls.Name = "_txt_percorso_xls"
        Me._txt_percorso_xls.Size = New System.Drawing.Size(266, 20)
        Me._txt_percorso_xls.TabIndex = 16
        '
        '_lbl_percorso_xls
        '
        Me._lbl_percorso_xls.AutoSize = True
        Me._lbl_percorso_xls.Location = New System.Drawing.Point(122, 106)
        Me._lbl_percorso_xls.Name = "_lbl_percorso_xls"
        Me._lbl_percorso_xls.Size = New System.Drawing.Size(181, 13)
        Me._lbl_percorso_xls.TabIndex = 15
        Me._lbl_percorso_xls.Text = "Percorso esportazione File ordine .xls"
        '
        '_txt_nome
        '
        Me._txt_nome.Location = New System.Drawing.Point(312, 80)
        Me._txt_nome.Name = "_txt_nome"
        Me._txt_nome.Size = New System.Drawing.Size(183, 20)
        Me._txt_nome.TabIndex = 14
        '
        '_txt_riv
        '
        Me._txt_riv.Location = New System.Drawing.Point(409, 37)
        Me._txt_riv.Name = "_txt_riv"
        Me._txt_riv.Size = New System.Drawing.Size(86, 20)
        Me._txt_riv.TabIndex = 13
        '
        '_lbl_riv
        '
        Me._lbl_riv.AutoSize = True
        Me._lbl_riv.Location = New System.Drawing.Point(406, 21)
        Me._lbl_riv.Name = "_lbl_riv"
        Me._lbl_riv.Size = New System.Drawing.Size(67, 13)
        Me._lbl_riv.TabIndex = 4
        Me._lbl_riv.Text = "N° Rivendita"
        '
        '_txt_comune
        '
        Me._txt_comune.Location = New System.Drawing.Point(237, 37)
        Me._txt_comune.Name = "_txt_comune"
        Me._txt_comune.Size = New System.Drawing.Size(166, 20)
        Me._txt_comune.TabIndex = 12
        '
        '_txt_cognome
        '
        Me._txt_cognome.Location = New System.Drawing.Point(122, 80)
        Me._txt_cognome.Name = "_txt_cognome"
        Me._txt_cognome.Size = New System.Drawing.Size(184, 20)
        Me._txt_cognome.TabIndex = 10
        '
        '_txt_tel
        '
        Me._txt_tel.Location = New System.Drawing.Point(6, 80)
        Me._txt_tel.Name = "_txt_tel"
        Me._txt_tel.Size = New System.Drawing.Size(110, 20)
        Me._txt_tel.TabIndex = 9
        '
        '_txt_codcliente
        '
        Me._txt_codcliente.Location = New System.Drawing.Point(142, 37)
        Me._txt_codcliente.Name = "_txt_codcliente"
        Me._txt_codcliente.Size = New System.Drawing.Size(89, 20)
        Me._txt_codcliente.TabIndex = 11
        '
        '_txt_deposito
        '
        Me._txt_deposito.Location = New System.Drawing.Point(6, 37)
        Me._txt_deposito.Name = "_txt_deposito"
        Me._txt_deposito.Size = New System.Drawing.Size(130, 20)
        Me._txt_deposito.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(309, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Nome"
        '
        '_lbl_tel
        '
        Me._lbl_tel.AutoSize = True
        Me._lbl_tel.Location = New System.Drawing.Point(6, 63)
        Me._lbl_tel.Name = "_lbl_tel"
        Me._lbl_tel.Size = New System.Drawing.Size(49, 13)
        Me._lbl_tel.TabIndex = 5
        Me._lbl_tel.Text = "Telefono"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(122, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Cognome"
        '
        '_lbl_comune
        '
        Me._lbl_comune.AutoSize = True
        Me._lbl_comune.Location = New System.Drawing.Point(234, 21)
        Me._lbl_comune.Name = "_lbl_comune"
        Me._lbl_comune.Size = New System.Drawing.Size(46, 13)
        Me._lbl_comune.TabIndex = 3
        Me._lbl_comune.Text = "Comune"
        '
        '_lbl_codcliente
        '
        Me._lbl_codcliente.AutoSize = True
        Me._lbl_codcliente.Location = New System.Drawing.Point(139, 20)
        Me._lbl_codcliente.Name = "_lbl_codcliente"
        Me._lbl_codcliente.Size = New System.Drawing.Size(72, 13)
        Me._lbl_codcliente.TabIndex = 2
        Me._lbl_codcliente.Text = "CodiceCliente"
        '
        '_lbl_deposito
        '
        Me._lbl_deposito.AutoSize = True
        Me._lbl_deposito.Location = New System.Drawing.Point(6, 21)
        Me._lbl_deposito.Name = "_lbl_deposito"
        Me._lbl_deposito.Size = New System.Drawing.Size(49, 13)
        Me._lbl_deposito.TabIndex = 0
        Me._lbl_deposito.Text = "Deposito"
        '
        '_tb_specifici2
        '
        Me._tb_specifici2.Controls.Add(Me._gb_ordiniFast)
        Me._tb_specifici2.Controls.Add(Me._gb_funzioni)
        Me._tb_specifici2.Location = New System.Drawing.Point(4, 36)
        Me._tb_specifici2.Name = "_tb_specifici2"
        Me._tb_specifici2.Size = New System.Drawing.Size(514, 372)
        Me._tb_specifici2.TabIndex = 3
        Me._tb_specifici2.Text = "Specifici II"
        Me._tb_specifici2.UseVisualStyleBackColor = True
        '
        '_gb_ordiniFast
        '
        Me._gb_ordiniFast.Controls.Add(Me.Label13)
        Me._gb_ordiniFast.Controls.Add(Me._cmb_documenti)
        Me._gb_ordiniFast.Controls.Add(Me.Label12)
        Me._gb_ordiniFast.Controls.Add(Me._txt_immagine)
        Me._gb_ordiniFast.Controls.Add(Me.Label11)
        Me._gb_ordiniFast.Controls.Add(Me._txt_nomePulsante)
        Me._gb_ordiniFast.Controls.Add(Me.Label10)
        Me._gb_ordiniFast.Controls.Add(Me._txt_ggArrivo)
        Me._gb_ordiniFast.Controls.Add(Me.Label9)
        Me._gb_ordiniFast.Controls.Add(Me._txt_castelletto)
        Me._gb_ordiniFast.Controls.Add(Me._chk_reintegro)
        Me._gb_ordiniFast.Controls.Add(Me.Label5)
        Me._gb_ordiniFast.Controls.Add(Me._txt_ggFabbisogno)
        Me._gb_ordiniFast.Controls.Add(Me.Label4)
        Me._gb_ordiniFast.Controls.Add(Me._cmb_tiporiordino)
        Me._gb_ordiniFast.Controls.Add(Me._txt_ggStatistica)
        Me._gb_ordiniFast.Controls.Add(Me.Label3)
        Me._gb_ordiniFast.Controls.Add(Me.Label1)
        Me._gb_ordiniFast.Controls.Add(Me._cmb_fornitore)
        Me._gb_ordiniFast.Controls.Add(Me._bn_inserisci)
        Me._gb_ordiniFast.Controls.Add(Me._dgv_ordini_fast)
        Me._gb_ordiniFast.Location = New System.Drawing.Point(4, 113)
        Me._gb_ordiniFast.Name = "_gb_ordiniFast"
        Me._gb_ordiniFast.Size = New System.Drawing.Size(503, 256)
        Me._gb_ordiniFast.TabIndex = 19
        Me._gb_ordiniFast.TabStop = False
        Me._gb_ordiniFast.Text = "Ordini Veloci"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(289, 213)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(111, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Documento da Creare"
        '
        '_cmb_documenti
        '
        Me._cmb_documenti.FormattingEnabled = True
        Me._cmb_documenti.Location = New System.Drawing.Point(292, 229)
        Me._cmb_documenti.Name = "_cmb_documenti"
        Me._cmb_documenti.Size = New System.Drawing.Size(127, 21)
        Me._cmb_documenti.TabIndex = 48
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(156, 212)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Immagine"
        '
        '_txt_immagine
        '
        Me._txt_immagine.Location = New System.Drawing.Point(159, 230)
        Me._txt_immagine.Name = "_txt_immagine"
        Me._txt_immagine.Size = New System.Drawing.Size(127, 20)
        Me._txt_immagine.TabIndex = 45
        Me._txt_immagine.Text = " "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 212)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Nome Pulsante"
        '
        '_txt_nomePulsante
        '
        Me._txt_nomePulsante.Location = New System.Drawing.Point(11, 230)
        Me._txt_nomePulsante.Name = "_txt_nomePulsante"
        Me._txt_nomePulsante.Size = New System.Drawing.Size(142, 20)
        Me._txt_nomePulsante.TabIndex = 43
        Me._txt_nomePulsante.Text = " "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 172)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Gg Arrivo Merce"
        '
        '_txt_ggArrivo
        '
        Me._txt_ggArrivo.Location = New System.Drawing.Point(11, 188)
        Me._txt_ggArrivo.Name = "_txt_ggArrivo"
        Me._txt_ggArrivo.Size = New System.Drawing.Size(76, 20)
        Me._txt_ggArrivo.TabIndex = 41
        Me._txt_ggArrivo.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(97, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Fido"
        '
        '_txt_castelletto
        '
        Me._txt_castelletto.Location = New System.Drawing.Point(98, 188)
        Me._txt_castelletto.Name = "_txt_castelletto"
        Me._txt_castelletto.Size = New System.Drawing.Size(76, 20)
        Me._txt_castelletto.TabIndex = 39
        Me._txt_castelletto.Text = "0"
        '
        '_chk_reintegro
        '
        Me._chk_reintegro.AutoSize = True
        Me._chk_reintegro.Location = New System.Drawing.Point(180, 190)
        Me._chk_reintegro.Name = "_chk_reintegro"
        Me._chk_reintegro.Size = New System.Drawing.Size(169, 17)
        Me._chk_reintegro.TabIndex = 38
        Me._chk_reintegro.Text = "NO reintegro Scorta Sicurezza"
        Me._chk_reintegro.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(419, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Gg Fabbisogno"
        '
        '_txt_ggFabbisogno
        '
        Me._txt_ggFabbisogno.Location = New System.Drawing.Point(422, 147)
        Me._txt_ggFabbisogno.Name = "_txt_ggFabbisogno"
        Me._txt_ggFabbisogno.Size = New System.Drawing.Size(49, 20)
        Me._txt_ggFabbisogno.TabIndex = 36
        Me._txt_ggFabbisogno.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(351, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Gg Statistica"
        '
        '_cmb_tiporiordino
        '
        Me._cmb_tiporiordino.FormattingEnabled = True
        Me._cmb_tiporiordino.Location = New System.Drawing.Point(229, 146)
        Me._cmb_tiporiordino.Name = "_cmb_tiporiordino"
        Me._cmb_tiporiordino.Size = New System.Drawing.Size(119, 21)
        Me._cmb_tiporiordino.TabIndex = 35
        '
        '_txt_ggStatistica
        '
        Me._txt_ggStatistica.Location = New System.Drawing.Point(354, 147)
        Me._txt_ggStatistica.Name = "_txt_ggStatistica"
        Me._txt_ggStatistica.Size = New System.Drawing.Size(49, 20)
        Me._txt_ggStatistica.TabIndex = 33
        Me._txt_ggStatistica.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(226, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Tipo Riordino"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Fornitore"
        '
        '_cmb_fornitore
        '
        Me._cmb_fornitore.FormattingEnabled = True
        Me._cmb_fornitore.Location = New System.Drawing.Point(9, 146)
        Me._cmb_fornitore.Name = "_cmb_fornitore"
        Me._cmb_fornitore.Size = New System.Drawing.Size(214, 21)
        Me._cmb_fornitore.TabIndex = 31
        '
        '_bn_inserisci
        '
        Me._bn_inserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_inserisci.ForeColor = System.Drawing.Color.White
        Me._bn_inserisci.Location = New System.Drawing.Point(425, 218)
        Me._bn_inserisci.Name = "_bn_inserisci"
        Me._bn_inserisci.Size = New System.Drawing.Size(72, 32)
        Me._bn_inserisci.TabIndex = 30
        Me._bn_inserisci.Text = "Inserisci"
        Me._bn_inserisci.UseVisualStyleBackColor = False
        '
        '_dgv_ordini_fast
        '
        Me._dgv_ordini_fast.AllowUserToAddRows = False
        Me._dgv_ordini_fast.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ordini_fast.Location = New System.Drawing.Point(9, 19)
        Me._dgv_ordini_fast.Name = "_dgv_ordini_fast"
        Me._dgv_ordini_fast.Size = New System.Drawing.Size(488, 105)
        Me._dgv_ordini_fast.TabIndex = 0
        '
        '_gb_funzioni
        '
        Me._gb_funzioni.Controls.Add(Me._cmb_turno)
        Me._gb_funzioni.Controls.Add(Me._cmb_documento)
        Me._gb_funzioni.Controls.Add(Me._lbl_documento)
        Me._gb_funzioni.Controls.Add(Me._chk_log_assenti)
        Me._gb_funzioni.Controls.Add(Me._chk_sconto_esenti)
        Me._gb_funzioni.Controls.Add(Me._lbl_turno)
        Me._gb_funzioni.Controls.Add(Me._chk_comande)
        Me._gb_funzioni.Location = New System.Drawing.Point(4, 4)
        Me._gb_funzioni.Name = "_gb_funzioni"
        Me._gb_funzioni.Size = New System.Drawing.Size(503, 103)
        Me._gb_funzioni.TabIndex = 18
        Me._gb_funzioni.TabStop = False
        Me._gb_funzioni.Text = "Funzioni In Vendita"
        '
        '_cmb_turno
        '
        Me._cmb_turno.FormattingEnabled = True
        Me._cmb_turno.Location = New System.Drawing.Point(9, 34)
        Me._cmb_turno.Name = "_cmb_turno"
        Me._cmb_turno.Size = New System.Drawing.Size(214, 21)
        Me._cmb_turno.TabIndex = 15
        '
        '_cmb_documento
        '
        Me._cmb_documento.FormattingEnabled = True
        Me._cmb_documento.Location = New System.Drawing.Point(9, 75)
        Me._cmb_documento.Name = "_cmb_documento"
        Me._cmb_documento.Size = New System.Drawing.Size(214, 21)
        Me._cmb_documento.TabIndex = 13
        '
        '_lbl_documento
        '
        Me._lbl_documento.AutoSize = True
        Me._lbl_documento.Location = New System.Drawing.Point(6, 59)
        Me._lbl_documento.Name = "_lbl_documento"
        Me._lbl_documento.Size = New System.Drawing.Size(110, 13)
        Me._lbl_documento.TabIndex = 14
        Me._lbl_documento.Text = "Documento di Default"
        '
        '_chk_log_assenti
        '
        Me._chk_log_assenti.AutoSize = True
        Me._chk_log_assenti.Location = New System.Drawing.Point(276, 77)
        Me._chk_log_assenti.Name = "_chk_log_assenti"
        Me._chk_log_assenti.Size = New System.Drawing.Size(199, 17)
        Me._chk_log_assenti.TabIndex = 1
        Me._chk_log_assenti.Text = "Traccia Vendita Articoli Non Presenti"
        Me._chk_log_assenti.UseVisualStyleBackColor = True
        '
        '_chk_sconto_esenti
        '
        Me._chk_sconto_esenti.AutoSize = True
        Me._chk_sconto_esenti.Location = New System.Drawing.Point(276, 32)
        Me._chk_sconto_esenti.Name = "_chk_sconto_esenti"
        Me._chk_sconto_esenti.Size = New System.Drawing.Size(137, 17)
        Me._chk_sconto_esenti.TabIndex = 0
        Me._chk_sconto_esenti.Text = "Abilita Sconto su Esenti"
        Me._chk_sconto_esenti.UseVisualStyleBackColor = True
        '
        '_lbl_turno
        '
        Me._lbl_turno.AutoSize = True
        Me._lbl_turno.Location = New System.Drawing.Point(6, 18)
        Me._lbl_turno.Name = "_lbl_turno"
        Me._lbl_turno.Size = New System.Drawing.Size(81, 13)
        Me._lbl_turno.TabIndex = 13
        Me._lbl_turno.Text = "Turno di default"
        '
        '_chk_comande
        '
        Me._chk_comande.AutoSize = True
        Me._chk_comande.Location = New System.Drawing.Point(276, 55)
        Me._chk_comande.Name = "_chk_comande"
        Me._chk_comande.Size = New System.Drawing.Size(153, 17)
        Me._chk_comande.TabIndex = 2
        Me._chk_comande.Text = "Invio Automatico Comande"
        Me._chk_comande.UseVisualStyleBackColor = True
        '
        '_tb_operazioniArchivi
        '
        Me._tb_operazioniArchivi.Controls.Add(Me._gb_annullaDocumento)
        Me._tb_operazioniArchivi.Location = New System.Drawing.Point(4, 36)
        Me._tb_operazioniArchivi.Name = "_tb_operazioniArchivi"
        Me._tb_operazioniArchivi.Padding = New System.Windows.Forms.Padding(3)
        Me._tb_operazioniArchivi.Size = New System.Drawing.Size(514, 372)
        Me._tb_operazioniArchivi.TabIndex = 2
        Me._tb_operazioniArchivi.Text = "Operazioni su Archivi"
        Me._tb_operazioniArchivi.UseVisualStyleBackColor = True
        '
        '_gb_annullaDocumento
        '
        Me._gb_annullaDocumento.Controls.Add(Me._cmb_tipoDoc)
        Me._gb_annullaDocumento.Controls.Add(Me._NumDoc)
        Me._gb_annullaDocumento.Controls.Add(Me._tipoDoc)
        Me._gb_annullaDocumento.Controls.Add(Me._txt_numero_doc)
        Me._gb_annullaDocumento.Location = New System.Drawing.Point(5, 7)
        Me._gb_annullaDocumento.Name = "_gb_annullaDocumento"
        Me._gb_annullaDocumento.Size = New System.Drawing.Size(503, 86)
        Me._gb_annullaDocumento.TabIndex = 1
        Me._gb_annullaDocumento.TabStop = False
        Me._gb_annullaDocumento.Text = "Annulla Documento Emesso"
        '
        '_cmb_tipoDoc
        '
        Me._cmb_tipoDoc.FormattingEnabled = True
        Me._cmb_tipoDoc.Location = New System.Drawing.Point(9, 39)
        Me._cmb_tipoDoc.Name = "_cmb_tipoDoc"
        Me._cmb_tipoDoc.Size = New System.Drawing.Size(226, 21)
        Me._cmb_tipoDoc.TabIndex = 20
        '
        '_NumDoc
        '
        Me._NumDoc.AutoSize = True
        Me._NumDoc.Location = New System.Drawing.Point(248, 22)
        Me._NumDoc.Name = "_NumDoc"
        Me._NumDoc.Size = New System.Drawing.Size(102, 13)
        Me._NumDoc.TabIndex = 0
        Me._NumDoc.Text = "Numero Documento"
        '
        '_tipoDoc
        '
        Me._tipoDoc.AutoSize = True
        Me._tipoDoc.Location = New System.Drawing.Point(8, 22)
        Me._tipoDoc.Name = "_tipoDoc"
        Me._tipoDoc.Size = New System.Drawing.Size(86, 13)
        Me._tipoDoc.TabIndex = 21
        Me._tipoDoc.Text = "Tipo Documento"
        '
        '_txt_numero_doc
        '
        Me._txt_numero_doc.Location = New System.Drawing.Point(249, 39)
        Me._txt_numero_doc.Name = "_txt_numero_doc"
        Me._txt_numero_doc.Size = New System.Drawing.Size(130, 20)
        Me._txt_numero_doc.TabIndex = 8
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(447, 419)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 29
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnAggiorna
        '
        Me._bnAggiorna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiorna.ForeColor = System.Drawing.Color.White
        Me._bnAggiorna.Location = New System.Drawing.Point(6, 419)
        Me._bnAggiorna.Name = "_bnAggiorna"
        Me._bnAggiorna.Size = New System.Drawing.Size(72, 32)
        Me._bnAggiorna.TabIndex = 28
        Me._bnAggiorna.Text = "Aggiorna"
        Me._bnAggiorna.UseVisualStyleBackColor = False
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFile"
        '
        'A140_Impostazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(534, 461)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnAggiorna)
        Me.Controls.Add(Me._tb_impostazioni)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = NOMEFORM
        Me._tb_impostazioni.ResumeLayout(False)
        Me._tb_generali.ResumeLayout(False)
        Me._gb_impogenerali.ResumeLayout(False)
        Me._gb_impogenerali.PerformLayout()
        CType(Me._pct, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_intestazione.ResumeLayout(False)
        Me._gb_intestazione.PerformLayout()
        Me._tb_specifici.ResumeLayout(False)
        Me._gb_valoriBollati.ResumeLayout(False)
        Me._gb_valoriBollati.PerformLayout()
        Me._gb_confezioni.ResumeLayout(False)
        Me._gb_confezioni.PerformLayout()
        Me._gb_tabacchi.ResumeLayout(False)
        Me._gb_tabacchi.PerformLayout()
        Me._tb_specifici2.ResumeLayout(False)
        Me._gb_ordiniFast.ResumeLayout(False)
        Me._gb_ordiniFast.PerformLayout()
        CType(Me._dgv_ordini_fast, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_funzioni.ResumeLayout(False)
        Me._gb_funzioni.PerformLayout()
        Me._tb_operazioniArchivi.ResumeLayout(False)
        Me._gb_annullaDocumento.ResumeLayout(False)
        Me._gb_annullaDocumento.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
