<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B026_MenuAnagrafica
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B026_MenuAnagrafica))
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._btnComposizioneMenu = New System.Windows.Forms.Button()
        Me._btnConfigurazionePortate = New System.Windows.Forms.Button()
        Me._panConfigurazionePortate = New System.Windows.Forms.Panel()
        Me._lblCODArticolo = New System.Windows.Forms.Label()
        Me._lblIDPortata = New System.Windows.Forms.Label()
        Me._btnINC = New System.Windows.Forms.Button()
        Me._btnDEC = New System.Windows.Forms.Button()
        Me._btnEliminaArticolo = New System.Windows.Forms.Button()
        Me._lsbArticoli = New System.Windows.Forms.ListBox()
        Me._lblDescArticoli = New System.Windows.Forms.Label()
        Me._rdbPerData = New System.Windows.Forms.RadioButton()
        Me._rdbGiornaliero = New System.Windows.Forms.RadioButton()
        Me._rdbStatico = New System.Windows.Forms.RadioButton()
        Me._lsbPortate2 = New System.Windows.Forms.ListBox()
        Me._lblDescPortate = New System.Windows.Forms.Label()
        Me._lblGiornoData = New System.Windows.Forms.Label()
        Me._lblDescModalita = New System.Windows.Forms.Label()
        Me._btnAggiungiArticolo = New System.Windows.Forms.Button()
        Me._lblDescElenco = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblDescDenominazione = New System.Windows.Forms.Label()
        Me._btnUP = New System.Windows.Forms.Button()
        Me._lsbPortate = New System.Windows.Forms.ListBox()
        Me._btnDOWN = New System.Windows.Forms.Button()
        Me._panAnagraficaPortate = New System.Windows.Forms.Panel()
        Me._lblID = New System.Windows.Forms.Label()
        Me._btnCancellaPortata = New System.Windows.Forms.Button()
        Me._btnInserisciPortata = New System.Windows.Forms.Button()
        Me._btnEliminaPortata = New System.Windows.Forms.Button()
        Me._btnAnagraficaPortate = New System.Windows.Forms.Button()
        Me._btnAggiungiPortataMenu = New System.Windows.Forms.Button()
        Me._lblPrezzo = New System.Windows.Forms.Label()
        Me._lblDescPrezzo = New System.Windows.Forms.Label()
        Me._txtMenu = New System.Windows.Forms.TextBox()
        Me._lsbPortateQuantita = New System.Windows.Forms.ListBox()
        Me._lblDescMenu = New System.Windows.Forms.Label()
        Me._lblDescAnteprima = New System.Windows.Forms.Label()
        Me._btnEliminaMenu = New System.Windows.Forms.Button()
        Me._rtbAnteprima = New System.Windows.Forms.RichTextBox()
        Me._btnInserisciMenu = New System.Windows.Forms.Button()
        Me._btnRicercaMenu = New System.Windows.Forms.Button()
        Me._lblDescComposizoneMenu = New System.Windows.Forms.Label()
        Me._btnEliminaPortataMenu = New System.Windows.Forms.Button()
        Me._btnRipulisciMenu = New System.Windows.Forms.Button()
        Me._lblIDMenu = New System.Windows.Forms.Label()
        Me._lblIDPortataSelezionata = New System.Windows.Forms.Label()
        Me._btnMenuStampa = New System.Windows.Forms.Button()
        Me._btnMailList = New System.Windows.Forms.Button()
        Me._panComposizioneMenu = New System.Windows.Forms.Panel()
        Me._pcbMenu = New System.Windows.Forms.PictureBox()
        Me._panConfigurazionePortate.SuspendLayout()
        Me._panAnagraficaPortate.SuspendLayout()
        Me._panComposizioneMenu.SuspendLayout()
        CType(Me._pcbMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(802, 474)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 150
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnComposizioneMenu
        '
        Me._btnComposizioneMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnComposizioneMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnComposizioneMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnComposizioneMenu.Location = New System.Drawing.Point(218, 12)
        Me._btnComposizioneMenu.Name = "_btnComposizioneMenu"
        Me._btnComposizioneMenu.Size = New System.Drawing.Size(200, 40)
        Me._btnComposizioneMenu.TabIndex = 2
        Me._btnComposizioneMenu.Text = "COMPOSIZIONE DEI MENÙ"
        Me._btnComposizioneMenu.UseVisualStyleBackColor = False
        '
        '_btnConfigurazionePortate
        '
        Me._btnConfigurazionePortate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnConfigurazionePortate.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnConfigurazionePortate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnConfigurazionePortate.Location = New System.Drawing.Point(424, 12)
        Me._btnConfigurazionePortate.Name = "_btnConfigurazionePortate"
        Me._btnConfigurazionePortate.Size = New System.Drawing.Size(200, 40)
        Me._btnConfigurazionePortate.TabIndex = 3
        Me._btnConfigurazionePortate.Text = "CONFIGURAZIONE DELLE PORTATE"
        Me._btnConfigurazionePortate.UseVisualStyleBackColor = False
        '
        '_panConfigurazionePortate
        '
        Me._panConfigurazionePortate.BackColor = System.Drawing.Color.Silver
        Me._panConfigurazionePortate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panConfigurazionePortate.Controls.Add(Me._lblCODArticolo)
        Me._panConfigurazionePortate.Controls.Add(Me._lblIDPortata)
        Me._panConfigurazionePortate.Controls.Add(Me._btnINC)
        Me._panConfigurazionePortate.Controls.Add(Me._btnDEC)
        Me._panConfigurazionePortate.Controls.Add(Me._btnEliminaArticolo)
        Me._panConfigurazionePortate.Controls.Add(Me._lsbArticoli)
        Me._panConfigurazionePortate.Controls.Add(Me._lblDescArticoli)
        Me._panConfigurazionePortate.Controls.Add(Me._rdbPerData)
        Me._panConfigurazionePortate.Controls.Add(Me._rdbGiornaliero)
        Me._panConfigurazionePortate.Controls.Add(Me._rdbStatico)
        Me._panConfigurazionePortate.Controls.Add(Me._lsbPortate2)
        Me._panConfigurazionePortate.Controls.Add(Me._lblDescPortate)
        Me._panConfigurazionePortate.Controls.Add(Me._lblGiornoData)
        Me._panConfigurazionePortate.Controls.Add(Me._lblDescModalita)
        Me._panConfigurazionePortate.Controls.Add(Me._btnAggiungiArticolo)
        Me._panConfigurazionePortate.Location = New System.Drawing.Point(12, 64)
        Me._panConfigurazionePortate.Name = "_panConfigurazionePortate"
        Me._panConfigurazionePortate.Size = New System.Drawing.Size(870, 400)
        Me._panConfigurazionePortate.TabIndex = 7
        Me._panConfigurazionePortate.Visible = False
        '
        '_lblCODArticolo
        '
        Me._lblCODArticolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblCODArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCODArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblCODArticolo.Location = New System.Drawing.Point(448, 90)
        Me._lblCODArticolo.Name = "_lblCODArticolo"
        Me._lblCODArticolo.Size = New System.Drawing.Size(163, 20)
        Me._lblCODArticolo.TabIndex = 60
        Me._lblCODArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCODArticolo.Visible = False
        '
        '_lblIDPortata
        '
        Me._lblIDPortata.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIDPortata.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblIDPortata.ForeColor = System.Drawing.Color.Black
        Me._lblIDPortata.Location = New System.Drawing.Point(20, 90)
        Me._lblIDPortata.Name = "_lblIDPortata"
        Me._lblIDPortata.Size = New System.Drawing.Size(163, 20)
        Me._lblIDPortata.TabIndex = 57
        Me._lblIDPortata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblIDPortata.Visible = False
        '
        '_btnINC
        '
        Me._btnINC.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnINC.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnINC.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnINC.ForeColor = System.Drawing.Color.Blue
        Me._btnINC.Location = New System.Drawing.Point(591, 41)
        Me._btnINC.Name = "_btnINC"
        Me._btnINC.Size = New System.Drawing.Size(38, 40)
        Me._btnINC.TabIndex = 56
        Me._btnINC.Text = "►"
        Me._btnINC.UseVisualStyleBackColor = False
        '
        '_btnDEC
        '
        Me._btnDEC.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDEC.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnDEC.ForeColor = System.Drawing.Color.Blue
        Me._btnDEC.Location = New System.Drawing.Point(341, 42)
        Me._btnDEC.Name = "_btnDEC"
        Me._btnDEC.Size = New System.Drawing.Size(38, 40)
        Me._btnDEC.TabIndex = 54
        Me._btnDEC.Text = "◄"
        Me._btnDEC.UseVisualStyleBackColor = False
        '
        '_btnEliminaArticolo
        '
        Me._btnEliminaArticolo.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEliminaArticolo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEliminaArticolo.ForeColor = System.Drawing.Color.Blue
        Me._btnEliminaArticolo.Location = New System.Drawing.Point(759, 196)
        Me._btnEliminaArticolo.Name = "_btnEliminaArticolo"
        Me._btnEliminaArticolo.Size = New System.Drawing.Size(80, 40)
        Me._btnEliminaArticolo.TabIndex = 73
        Me._btnEliminaArticolo.Text = "ELIMINA ARTICOLO"
        Me._btnEliminaArticolo.UseVisualStyleBackColor = False
        '
        '_lsbArticoli
        '
        Me._lsbArticoli.FormattingEnabled = True
        Me._lsbArticoli.Location = New System.Drawing.Point(448, 150)
        Me._lsbArticoli.Name = "_lsbArticoli"
        Me._lsbArticoli.Size = New System.Drawing.Size(305, 225)
        Me._lsbArticoli.TabIndex = 62
        '
        '_lblDescArticoli
        '
        Me._lblDescArticoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescArticoli.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescArticoli.ForeColor = System.Drawing.Color.Black
        Me._lblDescArticoli.Location = New System.Drawing.Point(448, 123)
        Me._lblDescArticoli.Name = "_lblDescArticoli"
        Me._lblDescArticoli.Size = New System.Drawing.Size(391, 20)
        Me._lblDescArticoli.TabIndex = 61
        Me._lblDescArticoli.Text = "ARTICOLI"
        Me._lblDescArticoli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbPerData
        '
        Me._rdbPerData.BackColor = System.Drawing.Color.Silver
        Me._rdbPerData.ForeColor = System.Drawing.Color.Black
        Me._rdbPerData.Location = New System.Drawing.Point(232, 50)
        Me._rdbPerData.Name = "_rdbPerData"
        Me._rdbPerData.Size = New System.Drawing.Size(85, 20)
        Me._rdbPerData.TabIndex = 53
        Me._rdbPerData.TabStop = True
        Me._rdbPerData.Text = "PER DATA"
        Me._rdbPerData.UseVisualStyleBackColor = False
        '
        '_rdbGiornaliero
        '
        Me._rdbGiornaliero.BackColor = System.Drawing.Color.Silver
        Me._rdbGiornaliero.ForeColor = System.Drawing.Color.Black
        Me._rdbGiornaliero.Location = New System.Drawing.Point(116, 50)
        Me._rdbGiornaliero.Name = "_rdbGiornaliero"
        Me._rdbGiornaliero.Size = New System.Drawing.Size(106, 20)
        Me._rdbGiornaliero.TabIndex = 52
        Me._rdbGiornaliero.TabStop = True
        Me._rdbGiornaliero.Text = "GIORNALIERO"
        Me._rdbGiornaliero.UseVisualStyleBackColor = False
        '
        '_rdbStatico
        '
        Me._rdbStatico.BackColor = System.Drawing.Color.Silver
        Me._rdbStatico.ForeColor = System.Drawing.Color.Black
        Me._rdbStatico.Location = New System.Drawing.Point(28, 50)
        Me._rdbStatico.Name = "_rdbStatico"
        Me._rdbStatico.Size = New System.Drawing.Size(77, 20)
        Me._rdbStatico.TabIndex = 51
        Me._rdbStatico.TabStop = True
        Me._rdbStatico.Text = "STATICO"
        Me._rdbStatico.UseVisualStyleBackColor = False
        '
        '_lsbPortate2
        '
        Me._lsbPortate2.FormattingEnabled = True
        Me._lsbPortate2.Location = New System.Drawing.Point(20, 150)
        Me._lsbPortate2.Name = "_lsbPortate2"
        Me._lsbPortate2.Size = New System.Drawing.Size(304, 225)
        Me._lsbPortate2.TabIndex = 59
        '
        '_lblDescPortate
        '
        Me._lblDescPortate.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescPortate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescPortate.ForeColor = System.Drawing.Color.Black
        Me._lblDescPortate.Location = New System.Drawing.Point(20, 122)
        Me._lblDescPortate.Name = "_lblDescPortate"
        Me._lblDescPortate.Size = New System.Drawing.Size(391, 20)
        Me._lblDescPortate.TabIndex = 58
        Me._lblDescPortate.Text = "PORTATE"
        Me._lblDescPortate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblGiornoData
        '
        Me._lblGiornoData.BackColor = System.Drawing.SystemColors.Window
        Me._lblGiornoData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblGiornoData.ForeColor = System.Drawing.Color.Black
        Me._lblGiornoData.Location = New System.Drawing.Point(385, 51)
        Me._lblGiornoData.Name = "_lblGiornoData"
        Me._lblGiornoData.Size = New System.Drawing.Size(200, 20)
        Me._lblGiornoData.TabIndex = 55
        Me._lblGiornoData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescModalita
        '
        Me._lblDescModalita.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescModalita.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescModalita.ForeColor = System.Drawing.Color.Black
        Me._lblDescModalita.Location = New System.Drawing.Point(20, 14)
        Me._lblDescModalita.Name = "_lblDescModalita"
        Me._lblDescModalita.Size = New System.Drawing.Size(609, 20)
        Me._lblDescModalita.TabIndex = 50
        Me._lblDescModalita.Text = "MODALITÀ"
        Me._lblDescModalita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnAggiungiArticolo
        '
        Me._btnAggiungiArticolo.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAggiungiArticolo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAggiungiArticolo.ForeColor = System.Drawing.Color.Blue
        Me._btnAggiungiArticolo.Location = New System.Drawing.Point(759, 150)
        Me._btnAggiungiArticolo.Name = "_btnAggiungiArticolo"
        Me._btnAggiungiArticolo.Size = New System.Drawing.Size(80, 40)
        Me._btnAggiungiArticolo.TabIndex = 62
        Me._btnAggiungiArticolo.Text = "AGGIUNGI ARTICOLO"
        Me._btnAggiungiArticolo.UseVisualStyleBackColor = False
        '
        '_lblDescElenco
        '
        Me._lblDescElenco.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescElenco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescElenco.ForeColor = System.Drawing.Color.Black
        Me._lblDescElenco.Location = New System.Drawing.Point(20, 57)
        Me._lblDescElenco.Name = "_lblDescElenco"
        Me._lblDescElenco.Size = New System.Drawing.Size(391, 20)
        Me._lblDescElenco.TabIndex = 12
        Me._lblDescElenco.Text = "PORTATE"
        Me._lblDescElenco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(136, 14)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(275, 20)
        Me._txtDenominazione.TabIndex = 11
        '
        '_lblDescDenominazione
        '
        Me._lblDescDenominazione.BackColor = System.Drawing.Color.Silver
        Me._lblDescDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescDenominazione.ForeColor = System.Drawing.Color.Black
        Me._lblDescDenominazione.Location = New System.Drawing.Point(20, 14)
        Me._lblDescDenominazione.Name = "_lblDescDenominazione"
        Me._lblDescDenominazione.Size = New System.Drawing.Size(110, 20)
        Me._lblDescDenominazione.TabIndex = 10
        Me._lblDescDenominazione.Text = "DENOMINAZIONE"
        Me._lblDescDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnUP
        '
        Me._btnUP.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnUP.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnUP.ForeColor = System.Drawing.Color.Blue
        Me._btnUP.Location = New System.Drawing.Point(331, 226)
        Me._btnUP.Name = "_btnUP"
        Me._btnUP.Size = New System.Drawing.Size(38, 40)
        Me._btnUP.TabIndex = 14
        Me._btnUP.Text = "▲"
        Me._btnUP.UseVisualStyleBackColor = False
        '
        '_lsbPortate
        '
        Me._lsbPortate.FormattingEnabled = True
        Me._lsbPortate.Location = New System.Drawing.Point(20, 87)
        Me._lsbPortate.Name = "_lsbPortate"
        Me._lsbPortate.Size = New System.Drawing.Size(304, 225)
        Me._lsbPortate.TabIndex = 13
        '
        '_btnDOWN
        '
        Me._btnDOWN.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDOWN.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDOWN.ForeColor = System.Drawing.Color.Blue
        Me._btnDOWN.Location = New System.Drawing.Point(331, 272)
        Me._btnDOWN.Name = "_btnDOWN"
        Me._btnDOWN.Size = New System.Drawing.Size(38, 40)
        Me._btnDOWN.TabIndex = 15
        Me._btnDOWN.Text = "▼"
        Me._btnDOWN.UseVisualStyleBackColor = False
        '
        '_panAnagraficaPortate
        '
        Me._panAnagraficaPortate.BackColor = System.Drawing.Color.Silver
        Me._panAnagraficaPortate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panAnagraficaPortate.Controls.Add(Me._lblID)
        Me._panAnagraficaPortate.Controls.Add(Me._btnCancellaPortata)
        Me._panAnagraficaPortate.Controls.Add(Me._btnInserisciPortata)
        Me._panAnagraficaPortate.Controls.Add(Me._btnEliminaPortata)
        Me._panAnagraficaPortate.Controls.Add(Me._btnDOWN)
        Me._panAnagraficaPortate.Controls.Add(Me._lsbPortate)
        Me._panAnagraficaPortate.Controls.Add(Me._btnUP)
        Me._panAnagraficaPortate.Controls.Add(Me._lblDescDenominazione)
        Me._panAnagraficaPortate.Controls.Add(Me._txtDenominazione)
        Me._panAnagraficaPortate.Controls.Add(Me._lblDescElenco)
        Me._panAnagraficaPortate.Location = New System.Drawing.Point(12, 64)
        Me._panAnagraficaPortate.Name = "_panAnagraficaPortate"
        Me._panAnagraficaPortate.Size = New System.Drawing.Size(870, 400)
        Me._panAnagraficaPortate.TabIndex = 5
        Me._panAnagraficaPortate.Visible = False
        '
        '_lblID
        '
        Me._lblID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblID.ForeColor = System.Drawing.Color.Black
        Me._lblID.Location = New System.Drawing.Point(448, 14)
        Me._lblID.Name = "_lblID"
        Me._lblID.Size = New System.Drawing.Size(163, 20)
        Me._lblID.TabIndex = 9
        Me._lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblID.Visible = False
        '
        '_btnCancellaPortata
        '
        Me._btnCancellaPortata.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCancellaPortata.BackgroundImage = CType(resources.GetObject("_btnCancellaPortata.BackgroundImage"), System.Drawing.Image)
        Me._btnCancellaPortata.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnCancellaPortata.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCancellaPortata.ForeColor = System.Drawing.Color.Blue
        Me._btnCancellaPortata.Location = New System.Drawing.Point(361, 340)
        Me._btnCancellaPortata.Name = "_btnCancellaPortata"
        Me._btnCancellaPortata.Size = New System.Drawing.Size(50, 40)
        Me._btnCancellaPortata.TabIndex = 18
        Me._btnCancellaPortata.UseVisualStyleBackColor = False
        '
        '_btnInserisciPortata
        '
        Me._btnInserisciPortata.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnInserisciPortata.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnInserisciPortata.ForeColor = System.Drawing.Color.Blue
        Me._btnInserisciPortata.Location = New System.Drawing.Point(20, 340)
        Me._btnInserisciPortata.Name = "_btnInserisciPortata"
        Me._btnInserisciPortata.Size = New System.Drawing.Size(80, 40)
        Me._btnInserisciPortata.TabIndex = 16
        Me._btnInserisciPortata.Text = "INSERISCI"
        Me._btnInserisciPortata.UseVisualStyleBackColor = False
        '
        '_btnEliminaPortata
        '
        Me._btnEliminaPortata.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEliminaPortata.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEliminaPortata.ForeColor = System.Drawing.Color.Blue
        Me._btnEliminaPortata.Location = New System.Drawing.Point(106, 340)
        Me._btnEliminaPortata.Name = "_btnEliminaPortata"
        Me._btnEliminaPortata.Size = New System.Drawing.Size(80, 40)
        Me._btnEliminaPortata.TabIndex = 17
        Me._btnEliminaPortata.Text = "ELIMINA"
        Me._btnEliminaPortata.UseVisualStyleBackColor = False
        '
        '_btnAnagraficaPortate
        '
        Me._btnAnagraficaPortate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._btnAnagraficaPortate.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnagraficaPortate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnAnagraficaPortate.Location = New System.Drawing.Point(12, 12)
        Me._btnAnagraficaPortate.Name = "_btnAnagraficaPortate"
        Me._btnAnagraficaPortate.Size = New System.Drawing.Size(200, 40)
        Me._btnAnagraficaPortate.TabIndex = 1
        Me._btnAnagraficaPortate.Text = "ANAGRAFICA PORTATE"
        Me._btnAnagraficaPortate.UseVisualStyleBackColor = False
        '
        '_btnAggiungiPortataMenu
        '
        Me._btnAggiungiPortataMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAggiungiPortataMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAggiungiPortataMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnAggiungiPortataMenu.ForeColor = System.Drawing.Color.Blue
        Me._btnAggiungiPortataMenu.Location = New System.Drawing.Point(331, 113)
        Me._btnAggiungiPortataMenu.Name = "_btnAggiungiPortataMenu"
        Me._btnAggiungiPortataMenu.Size = New System.Drawing.Size(80, 40)
        Me._btnAggiungiPortataMenu.TabIndex = 87
        Me._btnAggiungiPortataMenu.Text = "AGGIUNGI PORTATA"
        Me._btnAggiungiPortataMenu.UseVisualStyleBackColor = False
        '
        '_lblPrezzo
        '
        Me._lblPrezzo.BackColor = System.Drawing.SystemColors.Window
        Me._lblPrezzo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPrezzo.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzo.Location = New System.Drawing.Point(107, 42)
        Me._lblPrezzo.Name = "_lblPrezzo"
        Me._lblPrezzo.Size = New System.Drawing.Size(139, 20)
        Me._lblPrezzo.TabIndex = 83
        Me._lblPrezzo.Text = "10,00"
        Me._lblPrezzo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescPrezzo
        '
        Me._lblDescPrezzo.BackColor = System.Drawing.Color.Silver
        Me._lblDescPrezzo.ForeColor = System.Drawing.Color.Black
        Me._lblDescPrezzo.Location = New System.Drawing.Point(20, 42)
        Me._lblDescPrezzo.Name = "_lblDescPrezzo"
        Me._lblDescPrezzo.Size = New System.Drawing.Size(80, 20)
        Me._lblDescPrezzo.TabIndex = 82
        Me._lblDescPrezzo.Text = "PREZZO"
        Me._lblDescPrezzo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtMenu
        '
        Me._txtMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMenu.Location = New System.Drawing.Point(107, 14)
        Me._txtMenu.Name = "_txtMenu"
        Me._txtMenu.Size = New System.Drawing.Size(304, 20)
        Me._txtMenu.TabIndex = 81
        '
        '_lsbPortateQuantita
        '
        Me._lsbPortateQuantita.FormattingEnabled = True
        Me._lsbPortateQuantita.Location = New System.Drawing.Point(20, 113)
        Me._lsbPortateQuantita.Name = "_lsbPortateQuantita"
        Me._lsbPortateQuantita.Size = New System.Drawing.Size(304, 173)
        Me._lsbPortateQuantita.TabIndex = 86
        '
        '_lblDescMenu
        '
        Me._lblDescMenu.BackColor = System.Drawing.Color.Silver
        Me._lblDescMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescMenu.ForeColor = System.Drawing.Color.Black
        Me._lblDescMenu.Location = New System.Drawing.Point(20, 14)
        Me._lblDescMenu.Name = "_lblDescMenu"
        Me._lblDescMenu.Size = New System.Drawing.Size(80, 20)
        Me._lblDescMenu.TabIndex = 80
        Me._lblDescMenu.Text = "MENÙ"
        Me._lblDescMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescAnteprima
        '
        Me._lblDescAnteprima.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescAnteprima.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescAnteprima.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescAnteprima.ForeColor = System.Drawing.Color.Black
        Me._lblDescAnteprima.Location = New System.Drawing.Point(459, 14)
        Me._lblDescAnteprima.Name = "_lblDescAnteprima"
        Me._lblDescAnteprima.Size = New System.Drawing.Size(385, 20)
        Me._lblDescAnteprima.TabIndex = 89
        Me._lblDescAnteprima.Text = "ANTEPRIMA"
        Me._lblDescAnteprima.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnEliminaMenu
        '
        Me._btnEliminaMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEliminaMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEliminaMenu.ForeColor = System.Drawing.Color.Blue
        Me._btnEliminaMenu.Location = New System.Drawing.Point(106, 340)
        Me._btnEliminaMenu.Name = "_btnEliminaMenu"
        Me._btnEliminaMenu.Size = New System.Drawing.Size(80, 40)
        Me._btnEliminaMenu.TabIndex = 94
        Me._btnEliminaMenu.Text = "ELIMINA"
        Me._btnEliminaMenu.UseVisualStyleBackColor = False
        '
        '_rtbAnteprima
        '
        Me._rtbAnteprima.BackColor = System.Drawing.Color.PaleGoldenrod
        Me._rtbAnteprima.Location = New System.Drawing.Point(459, 43)
        Me._rtbAnteprima.Name = "_rtbAnteprima"
        Me._rtbAnteprima.ReadOnly = True
        Me._rtbAnteprima.Size = New System.Drawing.Size(299, 337)
        Me._rtbAnteprima.TabIndex = 90
        Me._rtbAnteprima.Text = ""
        '
        '_btnInserisciMenu
        '
        Me._btnInserisciMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnInserisciMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnInserisciMenu.ForeColor = System.Drawing.Color.Blue
        Me._btnInserisciMenu.Location = New System.Drawing.Point(20, 340)
        Me._btnInserisciMenu.Name = "_btnInserisciMenu"
        Me._btnInserisciMenu.Size = New System.Drawing.Size(80, 40)
        Me._btnInserisciMenu.TabIndex = 93
        Me._btnInserisciMenu.Text = "INSERISCI"
        Me._btnInserisciMenu.UseVisualStyleBackColor = False
        '
        '_btnRicercaMenu
        '
        Me._btnRicercaMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRicercaMenu.BackgroundImage = CType(resources.GetObject("_btnRicercaMenu.BackgroundImage"), System.Drawing.Image)
        Me._btnRicercaMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnRicercaMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRicercaMenu.ForeColor = System.Drawing.Color.Blue
        Me._btnRicercaMenu.Location = New System.Drawing.Point(361, 340)
        Me._btnRicercaMenu.Name = "_btnRicercaMenu"
        Me._btnRicercaMenu.Size = New System.Drawing.Size(50, 40)
        Me._btnRicercaMenu.TabIndex = 96
        Me._btnRicercaMenu.UseVisualStyleBackColor = False
        '
        '_lblDescComposizoneMenu
        '
        Me._lblDescComposizoneMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescComposizoneMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescComposizoneMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescComposizoneMenu.ForeColor = System.Drawing.Color.Black
        Me._lblDescComposizoneMenu.Location = New System.Drawing.Point(20, 85)
        Me._lblDescComposizoneMenu.Name = "_lblDescComposizoneMenu"
        Me._lblDescComposizoneMenu.Size = New System.Drawing.Size(391, 20)
        Me._lblDescComposizoneMenu.TabIndex = 85
        Me._lblDescComposizoneMenu.Text = "COMPOSIZIONE"
        Me._lblDescComposizoneMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnEliminaPortataMenu
        '
        Me._btnEliminaPortataMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEliminaPortataMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEliminaPortataMenu.ForeColor = System.Drawing.Color.Blue
        Me._btnEliminaPortataMenu.Location = New System.Drawing.Point(331, 159)
        Me._btnEliminaPortataMenu.Name = "_btnEliminaPortataMenu"
        Me._btnEliminaPortataMenu.Size = New System.Drawing.Size(80, 40)
        Me._btnEliminaPortataMenu.TabIndex = 88
        Me._btnEliminaPortataMenu.Text = "ELIMINA PORTATA"
        Me._btnEliminaPortataMenu.UseVisualStyleBackColor = False
        '
        '_btnRipulisciMenu
        '
        Me._btnRipulisciMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRipulisciMenu.BackgroundImage = CType(resources.GetObject("_btnRipulisciMenu.BackgroundImage"), System.Drawing.Image)
        Me._btnRipulisciMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnRipulisciMenu.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRipulisciMenu.ForeColor = System.Drawing.Color.Blue
        Me._btnRipulisciMenu.Location = New System.Drawing.Point(305, 340)
        Me._btnRipulisciMenu.Name = "_btnRipulisciMenu"
        Me._btnRipulisciMenu.Size = New System.Drawing.Size(50, 40)
        Me._btnRipulisciMenu.TabIndex = 95
        Me._btnRipulisciMenu.UseVisualStyleBackColor = False
        '
        '_lblIDMenu
        '
        Me._lblIDMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIDMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblIDMenu.ForeColor = System.Drawing.Color.Black
        Me._lblIDMenu.Location = New System.Drawing.Point(252, 42)
        Me._lblIDMenu.Name = "_lblIDMenu"
        Me._lblIDMenu.Size = New System.Drawing.Size(159, 20)
        Me._lblIDMenu.TabIndex = 84
        Me._lblIDMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblIDMenu.Visible = False
        '
        '_lblIDPortataSelezionata
        '
        Me._lblIDPortataSelezionata.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIDPortataSelezionata.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblIDPortataSelezionata.ForeColor = System.Drawing.Color.Black
        Me._lblIDPortataSelezionata.Location = New System.Drawing.Point(20, 292)
        Me._lblIDPortataSelezionata.Name = "_lblIDPortataSelezionata"
        Me._lblIDPortataSelezionata.Size = New System.Drawing.Size(159, 20)
        Me._lblIDPortataSelezionata.TabIndex = 95
        Me._lblIDPortataSelezionata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblIDPortataSelezionata.Visible = False
        '
        '_btnMenuStampa
        '
        Me._btnMenuStampa.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMenuStampa.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnMenuStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMenuStampa.ForeColor = System.Drawing.Color.Blue
        Me._btnMenuStampa.Location = New System.Drawing.Point(764, 43)
        Me._btnMenuStampa.Name = "_btnMenuStampa"
        Me._btnMenuStampa.Size = New System.Drawing.Size(80, 40)
        Me._btnMenuStampa.TabIndex = 91
        Me._btnMenuStampa.Text = "STAMPA MENÙ"
        Me._btnMenuStampa.UseVisualStyleBackColor = False
        '
        '_btnMailList
        '
        Me._btnMailList.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMailList.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnMailList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMailList.ForeColor = System.Drawing.Color.Blue
        Me._btnMailList.Location = New System.Drawing.Point(764, 89)
        Me._btnMailList.Name = "_btnMailList"
        Me._btnMailList.Size = New System.Drawing.Size(80, 40)
        Me._btnMailList.TabIndex = 92
        Me._btnMailList.Text = "MAIL LIST"
        Me._btnMailList.UseVisualStyleBackColor = False
        Me._btnMailList.Visible = False
        '
        '_panComposizioneMenu
        '
        Me._panComposizioneMenu.BackColor = System.Drawing.Color.Silver
        Me._panComposizioneMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panComposizioneMenu.Controls.Add(Me._pcbMenu)
        Me._panComposizioneMenu.Controls.Add(Me._btnMailList)
        Me._panComposizioneMenu.Controls.Add(Me._btnMenuStampa)
        Me._panComposizioneMenu.Controls.Add(Me._lblIDPortataSelezionata)
        Me._panComposizioneMenu.Controls.Add(Me._lblIDMenu)
        Me._panComposizioneMenu.Controls.Add(Me._btnRipulisciMenu)
        Me._panComposizioneMenu.Controls.Add(Me._btnEliminaPortataMenu)
        Me._panComposizioneMenu.Controls.Add(Me._lblDescComposizoneMenu)
        Me._panComposizioneMenu.Controls.Add(Me._btnRicercaMenu)
        Me._panComposizioneMenu.Controls.Add(Me._btnInserisciMenu)
        Me._panComposizioneMenu.Controls.Add(Me._rtbAnteprima)
        Me._panComposizioneMenu.Controls.Add(Me._btnEliminaMenu)
        Me._panComposizioneMenu.Controls.Add(Me._lblDescAnteprima)
        Me._panComposizioneMenu.Controls.Add(Me._lblDescMenu)
        Me._panComposizioneMenu.Controls.Add(Me._lsbPortateQuantita)
        Me._panComposizioneMenu.Controls.Add(Me._txtMenu)
        Me._panComposizioneMenu.Controls.Add(Me._lblDescPrezzo)
        Me._panComposizioneMenu.Controls.Add(Me._lblPrezzo)
        Me._panComposizioneMenu.Controls.Add(Me._btnAggiungiPortataMenu)
        Me._panComposizioneMenu.Location = New System.Drawing.Point(12, 64)
        Me._panComposizioneMenu.Name = "_panComposizioneMenu"
        Me._panComposizioneMenu.Size = New System.Drawing.Size(870, 400)
        Me._panComposizioneMenu.TabIndex = 6
        '
        '_pcbMenu
        '
        Me._pcbMenu.Image = CType(resources.GetObject("_pcbMenu.Image"), System.Drawing.Image)
        Me._pcbMenu.Location = New System.Drawing.Point(789, 159)
        Me._pcbMenu.Name = "_pcbMenu"
        Me._pcbMenu.Size = New System.Drawing.Size(55, 50)
        Me._pcbMenu.TabIndex = 97
        Me._pcbMenu.TabStop = False
        Me._pcbMenu.Visible = False
        '
        'B026_MenuAnagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(894, 526)
        Me.Controls.Add(Me._btnAnagraficaPortate)
        Me.Controls.Add(Me._btnConfigurazionePortate)
        Me.Controls.Add(Me._btnComposizioneMenu)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._panComposizioneMenu)
        Me.Controls.Add(Me._panAnagraficaPortate)
        Me.Controls.Add(Me._panConfigurazionePortate)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._panConfigurazionePortate.ResumeLayout(False)
        Me._panAnagraficaPortate.ResumeLayout(False)
        Me._panAnagraficaPortate.PerformLayout()
        Me._panComposizioneMenu.ResumeLayout(False)
        Me._panComposizioneMenu.PerformLayout()
        CType(Me._pcbMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnComposizioneMenu As System.Windows.Forms.Button
    Friend WithEvents _btnConfigurazionePortate As System.Windows.Forms.Button
    Friend WithEvents _panConfigurazionePortate As System.Windows.Forms.Panel
    Friend WithEvents _lsbPortate2 As System.Windows.Forms.ListBox
    Friend WithEvents _lblDescPortate As System.Windows.Forms.Label
    Friend WithEvents _lblGiornoData As System.Windows.Forms.Label
    Friend WithEvents _lblDescModalita As System.Windows.Forms.Label
    Friend WithEvents _btnAggiungiArticolo As System.Windows.Forms.Button
    Friend WithEvents _rdbGiornaliero As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbStatico As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbPerData As System.Windows.Forms.RadioButton
    Friend WithEvents _lsbArticoli As System.Windows.Forms.ListBox
    Friend WithEvents _lblDescArticoli As System.Windows.Forms.Label
    Friend WithEvents _btnEliminaArticolo As System.Windows.Forms.Button
    Friend WithEvents _btnINC As System.Windows.Forms.Button
    Friend WithEvents _btnDEC As System.Windows.Forms.Button
    Friend WithEvents _lblDescElenco As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescDenominazione As System.Windows.Forms.Label
    Friend WithEvents _btnUP As System.Windows.Forms.Button
    Friend WithEvents _lsbPortate As System.Windows.Forms.ListBox
    Friend WithEvents _btnDOWN As System.Windows.Forms.Button
    Friend WithEvents _panAnagraficaPortate As System.Windows.Forms.Panel
    Friend WithEvents _btnInserisciPortata As System.Windows.Forms.Button
    Friend WithEvents _btnEliminaPortata As System.Windows.Forms.Button
    Friend WithEvents _btnAnagraficaPortate As System.Windows.Forms.Button
    Friend WithEvents _btnCancellaPortata As System.Windows.Forms.Button
    Friend WithEvents _lblID As System.Windows.Forms.Label
    Friend WithEvents _lblCODArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblIDPortata As System.Windows.Forms.Label
    Friend WithEvents _btnAggiungiPortataMenu As System.Windows.Forms.Button
    Friend WithEvents _lblPrezzo As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrezzo As System.Windows.Forms.Label
    Friend WithEvents _txtMenu As System.Windows.Forms.TextBox
    Friend WithEvents _lsbPortateQuantita As System.Windows.Forms.ListBox
    Friend WithEvents _lblDescMenu As System.Windows.Forms.Label
    Friend WithEvents _lblDescAnteprima As System.Windows.Forms.Label
    Friend WithEvents _btnEliminaMenu As System.Windows.Forms.Button
    Friend WithEvents _rtbAnteprima As System.Windows.Forms.RichTextBox
    Friend WithEvents _btnInserisciMenu As System.Windows.Forms.Button
    Friend WithEvents _btnRicercaMenu As System.Windows.Forms.Button
    Friend WithEvents _lblDescComposizoneMenu As System.Windows.Forms.Label
    Friend WithEvents _btnEliminaPortataMenu As System.Windows.Forms.Button
    Friend WithEvents _btnRipulisciMenu As System.Windows.Forms.Button
    Friend WithEvents _lblIDMenu As System.Windows.Forms.Label
    Friend WithEvents _lblIDPortataSelezionata As System.Windows.Forms.Label
    Friend WithEvents _btnMenuStampa As System.Windows.Forms.Button
    Friend WithEvents _btnMailList As System.Windows.Forms.Button
    Friend WithEvents _panComposizioneMenu As System.Windows.Forms.Panel
    Friend WithEvents _pcbMenu As System.Windows.Forms.PictureBox
End Class
