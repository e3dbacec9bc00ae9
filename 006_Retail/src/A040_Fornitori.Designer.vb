<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A040_Fornitori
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
        Me._gbGeneral = New System.Windows.Forms.GroupBox
        Me._txtCodFornitore = New System.Windows.Forms.TextBox
        Me._txtNome = New System.Windows.Forms.TextBox
        Me._txtCognome = New System.Windows.Forms.TextBox
        Me._lblNome = New System.Windows.Forms.Label
        Me._lblCognome = New System.Windows.Forms.Label
        Me._txtNomeBreve = New System.Windows.Forms.TextBox
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblNomeBreve = New System.Windows.Forms.Label
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblCodice = New System.Windows.Forms.Label
        Me._gbPagamenti = New System.Windows.Forms.GroupBox
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox
        Me._lblTipologie = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._txtMail = New System.Windows.Forms.TextBox
        Me._txtCellulare = New System.Windows.Forms.TextBox
        Me._txtFax = New System.Windows.Forms.TextBox
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._lblVia = New System.Windows.Forms.Label
        Me._lblComune = New System.Windows.Forms.Label
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._txtweb = New System.Windows.Forms.TextBox
        Me._lblMail = New System.Windows.Forms.Label
        Me._lblCellulare = New System.Windows.Forms.Label
        Me._lblFax = New System.Windows.Forms.Label
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._lblWeb = New System.Windows.Forms.Label
        Me._gbDatiBanca = New System.Windows.Forms.GroupBox
        Me._txtIBan = New System.Windows.Forms.TextBox
        Me._lblIBan = New System.Windows.Forms.Label
        Me._txtBanca = New System.Windows.Forms.TextBox
        Me._txtFrazione = New System.Windows.Forms.TextBox
        Me._bnAgenzia = New System.Windows.Forms.Button
        Me._lblFrazione = New System.Windows.Forms.Label
        Me._txtAbi = New System.Windows.Forms.TextBox
        Me._bnBanca = New System.Windows.Forms.Button
        Me._lblAbi = New System.Windows.Forms.Label
        Me._txtCab = New System.Windows.Forms.TextBox
        Me._txtConto = New System.Windows.Forms.TextBox
        Me._txtCin = New System.Windows.Forms.TextBox
        Me._txtAgenzia = New System.Windows.Forms.TextBox
        Me._lblCin = New System.Windows.Forms.Label
        Me._lblAgenzia = New System.Windows.Forms.Label
        Me._txtBBan = New System.Windows.Forms.TextBox
        Me._lblBBan = New System.Windows.Forms.Label
        Me._lblConto = New System.Windows.Forms.Label
        Me._lblCab = New System.Windows.Forms.Label
        Me._lblBanca = New System.Windows.Forms.Label
        Me._gbDatiFisc = New System.Windows.Forms.GroupBox
        Me._txtCodFiscale = New System.Windows.Forms.TextBox
        Me._lblCodFiscale = New System.Windows.Forms.Label
        Me._txtIva = New System.Windows.Forms.TextBox
        Me._lblIva = New System.Windows.Forms.Label
        Me._gbGeneral.SuspendLayout()
        Me._gbPagamenti.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me._gbDatiBanca.SuspendLayout()
        Me._gbDatiFisc.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gbGeneral
        '
        Me._gbGeneral.Controls.Add(Me._txtCodFornitore)
        Me._gbGeneral.Controls.Add(Me._txtNome)
        Me._gbGeneral.Controls.Add(Me._txtCognome)
        Me._gbGeneral.Controls.Add(Me._lblNome)
        Me._gbGeneral.Controls.Add(Me._lblCognome)
        Me._gbGeneral.Controls.Add(Me._txtNomeBreve)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblNomeBreve)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCodice)
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(12, 12)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(528, 150)
        Me._gbGeneral.TabIndex = 60
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Dati Anagrafici"
        '
        '_txtCodFornitore
        '
        Me._txtCodFornitore.Enabled = False
        Me._txtCodFornitore.Location = New System.Drawing.Point(12, 34)
        Me._txtCodFornitore.Name = "_txtCodFornitore"
        Me._txtCodFornitore.Size = New System.Drawing.Size(100, 20)
        Me._txtCodFornitore.TabIndex = 3
        '
        '_txtNome
        '
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 9
        '
        '_txtCognome
        '
        Me._txtCognome.Location = New System.Drawing.Point(12, 118)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 7
        '
        '_lblNome
        '
        Me._lblNome.ForeColor = System.Drawing.Color.White
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 8
        Me._lblNome.Text = "Nome"
        '
        '_lblCognome
        '
        Me._lblCognome.ForeColor = System.Drawing.Color.White
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 6
        Me._lblCognome.Text = "Cognome"
        '
        '_txtNomeBreve
        '
        Me._txtNomeBreve.ForeColor = System.Drawing.Color.Black
        Me._txtNomeBreve.Location = New System.Drawing.Point(362, 118)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.Size = New System.Drawing.Size(150, 20)
        Me._txtNomeBreve.TabIndex = 11
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 76)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(500, 20)
        Me._txtDenominazione.TabIndex = 5
        '
        '_lblNomeBreve
        '
        Me._lblNomeBreve.ForeColor = System.Drawing.Color.White
        Me._lblNomeBreve.Location = New System.Drawing.Point(360, 101)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(100, 20)
        Me._lblNomeBreve.TabIndex = 10
        Me._lblNomeBreve.Text = "Nome breve"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 4
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(10, 17)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.Text = "Codice"
        '
        '_gbPagamenti
        '
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._lblTipologie)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(352, 313)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(188, 66)
        Me._gbPagamenti.TabIndex = 63
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Descrizione Pagamenti"
        '
        '_cmbPagamenti
        '
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(12, 34)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(166, 21)
        Me._cmbPagamenti.TabIndex = 34
        '
        '_lblTipologie
        '
        Me._lblTipologie.ForeColor = System.Drawing.Color.White
        Me._lblTipologie.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologie.Name = "_lblTipologie"
        Me._lblTipologie.Size = New System.Drawing.Size(100, 20)
        Me._lblTipologie.TabIndex = 33
        Me._lblTipologie.Text = "Tipologie"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(468, 542)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 68
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 542)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 67
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 542)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 66
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 542)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 65
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_gbRecapiti
        '
        Me._gbRecapiti.Controls.Add(Me._txtVia)
        Me._gbRecapiti.Controls.Add(Me._txtMail)
        Me._gbRecapiti.Controls.Add(Me._txtCellulare)
        Me._gbRecapiti.Controls.Add(Me._txtFax)
        Me._gbRecapiti.Controls.Add(Me._cmbComune)
        Me._gbRecapiti.Controls.Add(Me._lblVia)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.Controls.Add(Me._txtTelefono)
        Me._gbRecapiti.Controls.Add(Me._txtweb)
        Me._gbRecapiti.Controls.Add(Me._lblMail)
        Me._gbRecapiti.Controls.Add(Me._lblCellulare)
        Me._gbRecapiti.Controls.Add(Me._lblFax)
        Me._gbRecapiti.Controls.Add(Me._lblTelefono)
        Me._gbRecapiti.Controls.Add(Me._lblWeb)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(12, 163)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(528, 150)
        Me._gbRecapiti.TabIndex = 61
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Domicili e Recapiti"
        '
        '_txtVia
        '
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(12, 34)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(250, 20)
        Me._txtVia.TabIndex = 14
        '
        '_txtMail
        '
        Me._txtMail.ForeColor = System.Drawing.Color.Black
        Me._txtMail.Location = New System.Drawing.Point(12, 118)
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(250, 20)
        Me._txtMail.TabIndex = 24
        '
        '_txtCellulare
        '
        Me._txtCellulare.ForeColor = System.Drawing.Color.Black
        Me._txtCellulare.Location = New System.Drawing.Point(224, 76)
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(100, 20)
        Me._txtCellulare.TabIndex = 22
        '
        '_txtFax
        '
        Me._txtFax.ForeColor = System.Drawing.Color.Black
        Me._txtFax.Location = New System.Drawing.Point(118, 76)
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(100, 20)
        Me._txtFax.TabIndex = 20
        '
        '_cmbComune
        '
        Me._cmbComune.Location = New System.Drawing.Point(312, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(200, 21)
        Me._cmbComune.TabIndex = 16
        '
        '_lblVia
        '
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 17)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 13
        Me._lblVia.Text = "Via"
        '
        '_lblComune
        '
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(310, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(100, 20)
        Me._lblComune.TabIndex = 15
        Me._lblComune.Text = "Comune"
        '
        '_txtTelefono
        '
        Me._txtTelefono.ForeColor = System.Drawing.Color.Black
        Me._txtTelefono.Location = New System.Drawing.Point(12, 76)
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(100, 20)
        Me._txtTelefono.TabIndex = 18
        '
        '_txtweb
        '
        Me._txtweb.ForeColor = System.Drawing.Color.Black
        Me._txtweb.Location = New System.Drawing.Point(282, 118)
        Me._txtweb.Name = "_txtweb"
        Me._txtweb.Size = New System.Drawing.Size(230, 20)
        Me._txtweb.TabIndex = 26
        '
        '_lblMail
        '
        Me._lblMail.ForeColor = System.Drawing.Color.White
        Me._lblMail.Location = New System.Drawing.Point(10, 101)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(100, 20)
        Me._lblMail.TabIndex = 23
        Me._lblMail.Text = "Mail"
        '
        '_lblCellulare
        '
        Me._lblCellulare.ForeColor = System.Drawing.Color.White
        Me._lblCellulare.Location = New System.Drawing.Point(222, 59)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(100, 20)
        Me._lblCellulare.TabIndex = 21
        Me._lblCellulare.Text = "Cellulare"
        '
        '_lblFax
        '
        Me._lblFax.ForeColor = System.Drawing.Color.White
        Me._lblFax.Location = New System.Drawing.Point(116, 59)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(100, 20)
        Me._lblFax.TabIndex = 19
        Me._lblFax.Text = "Fax"
        '
        '_lblTelefono
        '
        Me._lblTelefono.ForeColor = System.Drawing.Color.White
        Me._lblTelefono.Location = New System.Drawing.Point(10, 59)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 17
        Me._lblTelefono.Text = "Telefono"
        '
        '_lblWeb
        '
        Me._lblWeb.ForeColor = System.Drawing.Color.White
        Me._lblWeb.Location = New System.Drawing.Point(280, 101)
        Me._lblWeb.Name = "_lblWeb"
        Me._lblWeb.Size = New System.Drawing.Size(100, 20)
        Me._lblWeb.TabIndex = 25
        Me._lblWeb.Text = "Web"
        '
        '_gbDatiBanca
        '
        Me._gbDatiBanca.Controls.Add(Me._txtIBan)
        Me._gbDatiBanca.Controls.Add(Me._lblIBan)
        Me._gbDatiBanca.Controls.Add(Me._txtBanca)
        Me._gbDatiBanca.Controls.Add(Me._txtFrazione)
        Me._gbDatiBanca.Controls.Add(Me._bnAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._lblFrazione)
        Me._gbDatiBanca.Controls.Add(Me._txtAbi)
        Me._gbDatiBanca.Controls.Add(Me._bnBanca)
        Me._gbDatiBanca.Controls.Add(Me._lblAbi)
        Me._gbDatiBanca.Controls.Add(Me._txtCab)
        Me._gbDatiBanca.Controls.Add(Me._txtConto)
        Me._gbDatiBanca.Controls.Add(Me._txtCin)
        Me._gbDatiBanca.Controls.Add(Me._txtAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._lblCin)
        Me._gbDatiBanca.Controls.Add(Me._lblAgenzia)
        Me._gbDatiBanca.Controls.Add(Me._txtBBan)
        Me._gbDatiBanca.Controls.Add(Me._lblBBan)
        Me._gbDatiBanca.Controls.Add(Me._lblConto)
        Me._gbDatiBanca.Controls.Add(Me._lblCab)
        Me._gbDatiBanca.Controls.Add(Me._lblBanca)
        Me._gbDatiBanca.ForeColor = System.Drawing.Color.White
        Me._gbDatiBanca.Location = New System.Drawing.Point(12, 380)
        Me._gbDatiBanca.Name = "_gbDatiBanca"
        Me._gbDatiBanca.Size = New System.Drawing.Size(528, 150)
        Me._gbDatiBanca.TabIndex = 64
        Me._gbDatiBanca.TabStop = False
        Me._gbDatiBanca.Text = "Dati Bancari"
        '
        '_txtIBan
        '
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(118, 76)
        Me._txtIBan.MaxLength = 16
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(100, 20)
        Me._txtIBan.TabIndex = 42
        '
        '_lblIBan
        '
        Me._lblIBan.ForeColor = System.Drawing.Color.White
        Me._lblIBan.Location = New System.Drawing.Point(116, 59)
        Me._lblIBan.Name = "_lblIBan"
        Me._lblIBan.Size = New System.Drawing.Size(100, 20)
        Me._lblIBan.TabIndex = 41
        Me._lblIBan.Text = "BBan"
        '
        '_txtBanca
        '
        Me._txtBanca.BackColor = System.Drawing.SystemColors.Window
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.Location = New System.Drawing.Point(12, 34)
        Me._txtBanca.MaxLength = 11
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.ReadOnly = True
        Me._txtBanca.Size = New System.Drawing.Size(200, 20)
        Me._txtBanca.TabIndex = 37
        '
        '_txtFrazione
        '
        Me._txtFrazione.BackColor = System.Drawing.SystemColors.Window
        Me._txtFrazione.ForeColor = System.Drawing.Color.Black
        Me._txtFrazione.Location = New System.Drawing.Point(418, 118)
        Me._txtFrazione.MaxLength = 16
        Me._txtFrazione.Name = "_txtFrazione"
        Me._txtFrazione.ReadOnly = True
        Me._txtFrazione.Size = New System.Drawing.Size(100, 20)
        Me._txtFrazione.TabIndex = 55
        '
        '_bnAgenzia
        '
        Me._bnAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAgenzia.ForeColor = System.Drawing.Color.White
        Me._bnAgenzia.Location = New System.Drawing.Point(473, 32)
        Me._bnAgenzia.Name = "_bnAgenzia"
        Me._bnAgenzia.Size = New System.Drawing.Size(43, 24)
        Me._bnAgenzia.TabIndex = 47
        Me._bnAgenzia.Text = "..."
        '
        '_lblFrazione
        '
        Me._lblFrazione.ForeColor = System.Drawing.Color.White
        Me._lblFrazione.Location = New System.Drawing.Point(416, 101)
        Me._lblFrazione.Name = "_lblFrazione"
        Me._lblFrazione.Size = New System.Drawing.Size(100, 20)
        Me._lblFrazione.TabIndex = 54
        Me._lblFrazione.Text = "Frazione"
        '
        '_txtAbi
        '
        Me._txtAbi.BackColor = System.Drawing.SystemColors.Window
        Me._txtAbi.ForeColor = System.Drawing.Color.Black
        Me._txtAbi.Location = New System.Drawing.Point(12, 76)
        Me._txtAbi.MaxLength = 16
        Me._txtAbi.Name = "_txtAbi"
        Me._txtAbi.ReadOnly = True
        Me._txtAbi.Size = New System.Drawing.Size(100, 20)
        Me._txtAbi.TabIndex = 40
        '
        '_bnBanca
        '
        Me._bnBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnBanca.ForeColor = System.Drawing.Color.White
        Me._bnBanca.Location = New System.Drawing.Point(219, 32)
        Me._bnBanca.Name = "_bnBanca"
        Me._bnBanca.Size = New System.Drawing.Size(43, 24)
        Me._bnBanca.TabIndex = 38
        Me._bnBanca.Text = "..."
        '
        '_lblAbi
        '
        Me._lblAbi.ForeColor = System.Drawing.Color.White
        Me._lblAbi.Location = New System.Drawing.Point(10, 59)
        Me._lblAbi.Name = "_lblAbi"
        Me._lblAbi.Size = New System.Drawing.Size(100, 20)
        Me._lblAbi.TabIndex = 39
        Me._lblAbi.Text = "Abi"
        '
        '_txtCab
        '
        Me._txtCab.BackColor = System.Drawing.SystemColors.Window
        Me._txtCab.ForeColor = System.Drawing.Color.Black
        Me._txtCab.Location = New System.Drawing.Point(312, 118)
        Me._txtCab.MaxLength = 16
        Me._txtCab.Name = "_txtCab"
        Me._txtCab.ReadOnly = True
        Me._txtCab.Size = New System.Drawing.Size(100, 20)
        Me._txtCab.TabIndex = 53
        '
        '_txtConto
        '
        Me._txtConto.ForeColor = System.Drawing.Color.Black
        Me._txtConto.Location = New System.Drawing.Point(312, 76)
        Me._txtConto.MaxLength = 16
        Me._txtConto.Name = "_txtConto"
        Me._txtConto.Size = New System.Drawing.Size(100, 20)
        Me._txtConto.TabIndex = 49
        '
        '_txtCin
        '
        Me._txtCin.ForeColor = System.Drawing.Color.Black
        Me._txtCin.Location = New System.Drawing.Point(418, 76)
        Me._txtCin.MaxLength = 16
        Me._txtCin.Name = "_txtCin"
        Me._txtCin.Size = New System.Drawing.Size(100, 20)
        Me._txtCin.TabIndex = 51
        '
        '_txtAgenzia
        '
        Me._txtAgenzia.BackColor = System.Drawing.SystemColors.Window
        Me._txtAgenzia.ForeColor = System.Drawing.Color.Black
        Me._txtAgenzia.Location = New System.Drawing.Point(312, 34)
        Me._txtAgenzia.MaxLength = 16
        Me._txtAgenzia.Name = "_txtAgenzia"
        Me._txtAgenzia.ReadOnly = True
        Me._txtAgenzia.Size = New System.Drawing.Size(150, 20)
        Me._txtAgenzia.TabIndex = 46
        '
        '_lblCin
        '
        Me._lblCin.ForeColor = System.Drawing.Color.White
        Me._lblCin.Location = New System.Drawing.Point(416, 59)
        Me._lblCin.Name = "_lblCin"
        Me._lblCin.Size = New System.Drawing.Size(100, 20)
        Me._lblCin.TabIndex = 50
        Me._lblCin.Text = "Cin"
        '
        '_lblAgenzia
        '
        Me._lblAgenzia.ForeColor = System.Drawing.Color.White
        Me._lblAgenzia.Location = New System.Drawing.Point(310, 17)
        Me._lblAgenzia.Name = "_lblAgenzia"
        Me._lblAgenzia.Size = New System.Drawing.Size(100, 20)
        Me._lblAgenzia.TabIndex = 45
        Me._lblAgenzia.Text = "Agenzia"
        '
        '_txtBBan
        '
        Me._txtBBan.ForeColor = System.Drawing.Color.Black
        Me._txtBBan.Location = New System.Drawing.Point(12, 118)
        Me._txtBBan.MaxLength = 27
        Me._txtBBan.Name = "_txtBBan"
        Me._txtBBan.Size = New System.Drawing.Size(250, 20)
        Me._txtBBan.TabIndex = 44
        '
        '_lblBBan
        '
        Me._lblBBan.ForeColor = System.Drawing.Color.White
        Me._lblBBan.Location = New System.Drawing.Point(10, 101)
        Me._lblBBan.Name = "_lblBBan"
        Me._lblBBan.Size = New System.Drawing.Size(126, 23)
        Me._lblBBan.TabIndex = 43
        Me._lblBBan.Text = "IBan"
        '
        '_lblConto
        '
        Me._lblConto.ForeColor = System.Drawing.Color.White
        Me._lblConto.Location = New System.Drawing.Point(310, 59)
        Me._lblConto.Name = "_lblConto"
        Me._lblConto.Size = New System.Drawing.Size(100, 20)
        Me._lblConto.TabIndex = 48
        Me._lblConto.Text = "Conto Corrente"
        '
        '_lblCab
        '
        Me._lblCab.ForeColor = System.Drawing.Color.White
        Me._lblCab.Location = New System.Drawing.Point(310, 101)
        Me._lblCab.Name = "_lblCab"
        Me._lblCab.Size = New System.Drawing.Size(100, 20)
        Me._lblCab.TabIndex = 52
        Me._lblCab.Text = "Cab"
        '
        '_lblBanca
        '
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(10, 17)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(100, 20)
        Me._lblBanca.TabIndex = 36
        Me._lblBanca.Text = "Banca"
        '
        '_gbDatiFisc
        '
        Me._gbDatiFisc.Controls.Add(Me._txtCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._lblCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._txtIva)
        Me._gbDatiFisc.Controls.Add(Me._lblIva)
        Me._gbDatiFisc.ForeColor = System.Drawing.Color.White
        Me._gbDatiFisc.Location = New System.Drawing.Point(12, 313)
        Me._gbDatiFisc.Name = "_gbDatiFisc"
        Me._gbDatiFisc.Size = New System.Drawing.Size(334, 66)
        Me._gbDatiFisc.TabIndex = 62
        Me._gbDatiFisc.TabStop = False
        Me._gbDatiFisc.Text = "Dati Fiscali"
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(168, 34)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(150, 20)
        Me._txtCodFiscale.TabIndex = 31
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(166, 17)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 30
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.Location = New System.Drawing.Point(12, 34)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(150, 20)
        Me._txtIva.TabIndex = 29
        '
        '_lblIva
        '
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(10, 17)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 28
        Me._lblIva.Text = "Partita IVA"
        '
        'A040_Fornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(553, 581)
        Me.Controls.Add(Me._gbGeneral)
        Me.Controls.Add(Me._gbPagamenti)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._gbRecapiti)
        Me.Controls.Add(Me._gbDatiBanca)
        Me.Controls.Add(Me._gbDatiFisc)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A040_Fornitori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbRecapiti.ResumeLayout(False)
        Me._gbRecapiti.PerformLayout()
        Me._gbDatiBanca.ResumeLayout(False)
        Me._gbDatiBanca.PerformLayout()
        Me._gbDatiFisc.ResumeLayout(False)
        Me._gbDatiFisc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _txtNome As System.Windows.Forms.TextBox
    Friend WithEvents _txtCognome As System.Windows.Forms.TextBox
    Friend WithEvents _lblNome As System.Windows.Forms.Label
    Friend WithEvents _lblCognome As System.Windows.Forms.Label
    Friend WithEvents _txtNomeBreve As System.Windows.Forms.TextBox
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblNomeBreve As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _gbPagamenti As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbPagamenti As System.Windows.Forms.ComboBox
    Friend WithEvents _lblTipologie As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _gbRecapiti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _txtMail As System.Windows.Forms.TextBox
    Friend WithEvents _txtCellulare As System.Windows.Forms.TextBox
    Friend WithEvents _txtFax As System.Windows.Forms.TextBox
    Friend WithEvents _cmbComune As System.Windows.Forms.ComboBox
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents _txtweb As System.Windows.Forms.TextBox
    Friend WithEvents _lblMail As System.Windows.Forms.Label
    Friend WithEvents _lblCellulare As System.Windows.Forms.Label
    Friend WithEvents _lblFax As System.Windows.Forms.Label
    Friend WithEvents _lblTelefono As System.Windows.Forms.Label
    Friend WithEvents _lblWeb As System.Windows.Forms.Label
    Friend WithEvents _gbDatiBanca As System.Windows.Forms.GroupBox
    Friend WithEvents _txtIBan As System.Windows.Forms.TextBox
    Friend WithEvents _lblIBan As System.Windows.Forms.Label
    Friend WithEvents _txtBanca As System.Windows.Forms.TextBox
    Friend WithEvents _txtFrazione As System.Windows.Forms.TextBox
    Friend WithEvents _bnAgenzia As System.Windows.Forms.Button
    Friend WithEvents _lblFrazione As System.Windows.Forms.Label
    Friend WithEvents _txtAbi As System.Windows.Forms.TextBox
    Friend WithEvents _bnBanca As System.Windows.Forms.Button
    Friend WithEvents _lblAbi As System.Windows.Forms.Label
    Friend WithEvents _txtCab As System.Windows.Forms.TextBox
    Friend WithEvents _txtConto As System.Windows.Forms.TextBox
    Friend WithEvents _txtCin As System.Windows.Forms.TextBox
    Friend WithEvents _txtAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents _lblCin As System.Windows.Forms.Label
    Friend WithEvents _lblAgenzia As System.Windows.Forms.Label
    Friend WithEvents _txtBBan As System.Windows.Forms.TextBox
    Friend WithEvents _lblBBan As System.Windows.Forms.Label
    Friend WithEvents _lblConto As System.Windows.Forms.Label
    Friend WithEvents _lblCab As System.Windows.Forms.Label
    Friend WithEvents _lblBanca As System.Windows.Forms.Label
    Friend WithEvents _gbDatiFisc As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFiscale As System.Windows.Forms.Label
    Friend WithEvents _txtIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblIva As System.Windows.Forms.Label
End Class
