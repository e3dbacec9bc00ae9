Partial Public Class A114_OrdiniAutomatico

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._pcbBarra = New System.Windows.Forms.PictureBox()
        Me._gbLimitazioni = New System.Windows.Forms.GroupBox()
        Me._TxtFido = New System.Windows.Forms.TextBox()
        Me._lblAdeguaImporto = New System.Windows.Forms.Label()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnEsegui = New System.Windows.Forms.Button()
        Me._gbTipoCalcolo = New System.Windows.Forms.GroupBox()
        Me._bnPiuGiorniVenduto = New System.Windows.Forms.Button()
        Me._bnMenoGiorniVenduto = New System.Windows.Forms.Button()
        Me._txtGiorniVenduto = New System.Windows.Forms.TextBox()
        Me._lblDescrizioneCalcolo = New System.Windows.Forms.Label()
        Me._rdbVendutoMedio = New System.Windows.Forms.RadioButton()
        Me._rdbOttimizzato = New System.Windows.Forms.RadioButton()
        Me._rdbVenduto = New System.Windows.Forms.RadioButton()
        Me._gbFabbisogno = New System.Windows.Forms.GroupBox()
        Me._chkByPassScortaSicurezza = New System.Windows.Forms.CheckBox()
        Me._bnPiuChiusuraPrevista = New System.Windows.Forms.Button()
        Me._bnMenoChiusuraPrevista = New System.Windows.Forms.Button()
        Me._txtChiusuraPrevista = New System.Windows.Forms.TextBox()
        Me._lblChiusuraPrevista = New System.Windows.Forms.Label()
        Me._lblGiorniConsegna = New System.Windows.Forms.Label()
        Me._lblGiorniCopertura = New System.Windows.Forms.Label()
        Me._chkSwitchModeGiorni = New System.Windows.Forms.CheckBox()
        Me._bnPiuConsegnatoIl = New System.Windows.Forms.Button()
        Me._bnMenoConsegnatoIl = New System.Windows.Forms.Button()
        Me._txtGiorniConsegnatoIl = New System.Windows.Forms.TextBox()
        Me._bnPiuCoperturaOrdine = New System.Windows.Forms.Button()
        Me._bnMenoCoperturaOrdine = New System.Windows.Forms.Button()
        Me._txtGiorniCoperturaOrdine = New System.Windows.Forms.TextBox()
        Me._DtpDurataOrdine = New System.Windows.Forms.DateTimePicker()
        Me._lblDescDataConsegnaOrdine = New System.Windows.Forms.Label()
        Me._lblDataConsegnaOrdine = New System.Windows.Forms.Label()
        Me._lblDescOrdinatoFinoa = New System.Windows.Forms.Label()
        Me._lblDataOrdinatoFinoa = New System.Windows.Forms.Label()
        Me._DtpConsegnaOrdine = New System.Windows.Forms.DateTimePicker()
        Me._gbPeriodoAnalisiVendite = New System.Windows.Forms.GroupBox()
        Me._lblGiorniVendite = New System.Windows.Forms.Label()
        Me._bnPiu = New System.Windows.Forms.Button()
        Me._bnMeno = New System.Windows.Forms.Button()
        Me._txtGiorniChiusuraPeriodoConsiderato = New System.Windows.Forms.TextBox()
        Me._lblGiorniChiusuraAttivita = New System.Windows.Forms.Label()
        Me._dtpDataFine = New System.Windows.Forms.DateTimePicker()
        Me._lblFinePeriodo = New System.Windows.Forms.Label()
        Me._dtpDataInizio = New System.Windows.Forms.DateTimePicker()
        Me._lblInizioPeriodo = New System.Windows.Forms.Label()
        Me.Orologio2 = New System.Windows.Forms.Timer(Me.components)
        Me._grbDebug = New System.Windows.Forms.GroupBox()
        Me._lblgiorniPerVenduto = New System.Windows.Forms.Label()
        Me._txtPar_giorniPerVenduto = New System.Windows.Forms.TextBox()
        Me._lblPar_noScortaSicurezza = New System.Windows.Forms.Label()
        Me._txtPar_noScortaSicurezza = New System.Windows.Forms.TextBox()
        Me._lblPar_giornichiusuraperiodo = New System.Windows.Forms.Label()
        Me._txtPar_giornichiusuraperiodo = New System.Windows.Forms.TextBox()
        Me._lblPar_codiceOperatore = New System.Windows.Forms.Label()
        Me._txtPar_codiceOperatore = New System.Windows.Forms.TextBox()
        Me._lblPar_ERR_DESC = New System.Windows.Forms.Label()
        Me._txtPar_ERR_DESC = New System.Windows.Forms.TextBox()
        Me._lblPar_spesaMassima = New System.Windows.Forms.Label()
        Me._txtPar_spesaMassima = New System.Windows.Forms.TextBox()
        Me._lblPar_ggApprovigionamento = New System.Windows.Forms.Label()
        Me._txtPar_ggApprovigionamento = New System.Windows.Forms.TextBox()
        Me._lblPar_ggFabbisogno = New System.Windows.Forms.Label()
        Me._txtPar_ggFabbisogno = New System.Windows.Forms.TextBox()
        Me._lblPar_soloVenduto = New System.Windows.Forms.Label()
        Me._txtPar_soloVenduto = New System.Windows.Forms.TextBox()
        Me._lblPar_dataF = New System.Windows.Forms.Label()
        Me._txtPar_dataF = New System.Windows.Forms.TextBox()
        Me._lblPar_dataI = New System.Windows.Forms.Label()
        Me._txtPar_dataI = New System.Windows.Forms.TextBox()
        Me._lblPar_denominazioneFornitore = New System.Windows.Forms.Label()
        Me._txtPar_denominazioneFornitore = New System.Windows.Forms.TextBox()
        Me._lblPar_numeroOrdine = New System.Windows.Forms.Label()
        Me._txtPar_numeroOrdine = New System.Windows.Forms.TextBox()
        Me._lblPar_keyaz = New System.Windows.Forms.Label()
        Me._txtPar_keyaz = New System.Windows.Forms.TextBox()
        Me._lblPar_key = New System.Windows.Forms.Label()
        Me._txtPar_key = New System.Windows.Forms.TextBox()
        Me._gbPeriodoAnalisiVendite.SuspendLayout()
        Me._gbTipoCalcolo.SuspendLayout()
        Me._gbFabbisogno.SuspendLayout()
        Me._gbLimitazioni.SuspendLayout()
        Me._grbDebug.SuspendLayout()
        CType(Me._pcbBarra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblInizioPeriodo
        '
        Me._lblInizioPeriodo.Location = New System.Drawing.Point(10, 25)
        Me._lblInizioPeriodo.Name = "_lblInizioPeriodo"
        Me._lblInizioPeriodo.Size = New System.Drawing.Size(120, 20)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblInizioPeriodo)
        '
        '_dtpDataInizio
        '
        Me._dtpDataInizio.Location = New System.Drawing.Point(135, 22)
        Me._dtpDataInizio.Name = "_dtpDataInizio"
        Me._dtpDataInizio.Size = New System.Drawing.Size(120, 22)
        Me._dtpDataInizio.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._dtpDataInizio)
        '
        '_lblFinePeriodo
        '
        Me._lblFinePeriodo.Location = New System.Drawing.Point(270, 25)
        Me._lblFinePeriodo.Name = "_lblFinePeriodo"
        Me._lblFinePeriodo.Size = New System.Drawing.Size(120, 20)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblFinePeriodo)
        '
        '_dtpDataFine
        '
        Me._dtpDataFine.Location = New System.Drawing.Point(395, 22)
        Me._dtpDataFine.Name = "_dtpDataFine"
        Me._dtpDataFine.Size = New System.Drawing.Size(120, 22)
        Me._dtpDataFine.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._dtpDataFine)
        '
        '_lblGiorniChiusuraAttivita
        '
        Me._lblGiorniChiusuraAttivita.Location = New System.Drawing.Point(10, 61)
        Me._lblGiorniChiusuraAttivita.Name = "_lblGiorniChiusuraAttivita"
        Me._lblGiorniChiusuraAttivita.Size = New System.Drawing.Size(230, 20)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblGiorniChiusuraAttivita)
        '
        '_bnMeno
        '
        Me._bnMeno.Location = New System.Drawing.Point(250, 55)
        Me._bnMeno.Name = "_bnMeno"
        Me._bnMeno.Size = New System.Drawing.Size(40, 30)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._bnMeno)
        '
        '_txtGiorniChiusuraPeriodoConsiderato
        '
        Me._txtGiorniChiusuraPeriodoConsiderato.Location = New System.Drawing.Point(295, 59)
        Me._txtGiorniChiusuraPeriodoConsiderato.Name = "_txtGiorniChiusuraPeriodoConsiderato"
        Me._txtGiorniChiusuraPeriodoConsiderato.Size = New System.Drawing.Size(60, 22)
        Me._txtGiorniChiusuraPeriodoConsiderato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._txtGiorniChiusuraPeriodoConsiderato)
        '
        '_bnPiu
        '
        Me._bnPiu.Location = New System.Drawing.Point(360, 55)
        Me._bnPiu.Name = "_bnPiu"
        Me._bnPiu.Size = New System.Drawing.Size(40, 30)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._bnPiu)
        '
        '_lblGiorniVendite
        '
        Me._lblGiorniVendite.Location = New System.Drawing.Point(410, 61)
        Me._lblGiorniVendite.Name = "_lblGiorniVendite"
        Me._lblGiorniVendite.Size = New System.Drawing.Size(120, 20)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblGiorniVendite)
        '
        '_rdbVenduto
        '
        Me._rdbVenduto.Location = New System.Drawing.Point(10, 22)
        Me._rdbVenduto.Name = "_rdbVenduto"
        Me._rdbVenduto.Size = New System.Drawing.Size(160, 22)
        Me._gbTipoCalcolo.Controls.Add(Me._rdbVenduto)
        '
        '_rdbVendutoMedio
        '
        Me._rdbVendutoMedio.Location = New System.Drawing.Point(180, 22)
        Me._rdbVendutoMedio.Name = "_rdbVendutoMedio"
        Me._rdbVendutoMedio.Size = New System.Drawing.Size(160, 22)
        Me._gbTipoCalcolo.Controls.Add(Me._rdbVendutoMedio)
        '
        '_rdbOttimizzato
        '
        Me._rdbOttimizzato.Location = New System.Drawing.Point(350, 22)
        Me._rdbOttimizzato.Name = "_rdbOttimizzato"
        Me._rdbOttimizzato.Size = New System.Drawing.Size(160, 22)
        Me._gbTipoCalcolo.Controls.Add(Me._rdbOttimizzato)
        '
        '_lblDescrizioneCalcolo
        '
        Me._lblDescrizioneCalcolo.Location = New System.Drawing.Point(10, 56)
        Me._lblDescrizioneCalcolo.Name = "_lblDescrizioneCalcolo"
        Me._lblDescrizioneCalcolo.Size = New System.Drawing.Size(230, 20)
        Me._gbTipoCalcolo.Controls.Add(Me._lblDescrizioneCalcolo)
        '
        '_bnMenoGiorniVenduto
        '
        Me._bnMenoGiorniVenduto.Location = New System.Drawing.Point(250, 50)
        Me._bnMenoGiorniVenduto.Name = "_bnMenoGiorniVenduto"
        Me._bnMenoGiorniVenduto.Size = New System.Drawing.Size(40, 30)
        Me._gbTipoCalcolo.Controls.Add(Me._bnMenoGiorniVenduto)
        '
        '_txtGiorniVenduto
        '
        Me._txtGiorniVenduto.Location = New System.Drawing.Point(295, 54)
        Me._txtGiorniVenduto.Name = "_txtGiorniVenduto"
        Me._txtGiorniVenduto.Size = New System.Drawing.Size(60, 22)
        Me._txtGiorniVenduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._gbTipoCalcolo.Controls.Add(Me._txtGiorniVenduto)
        '
        '_bnPiuGiorniVenduto
        '
        Me._bnPiuGiorniVenduto.Location = New System.Drawing.Point(360, 50)
        Me._bnPiuGiorniVenduto.Name = "_bnPiuGiorniVenduto"
        Me._bnPiuGiorniVenduto.Size = New System.Drawing.Size(40, 30)
        Me._gbTipoCalcolo.Controls.Add(Me._bnPiuGiorniVenduto)
        '
        '_chkSwitchModeGiorni
        '
        Me._chkSwitchModeGiorni.Location = New System.Drawing.Point(10, 20)
        Me._chkSwitchModeGiorni.Name = "_chkSwitchModeGiorni"
        Me._chkSwitchModeGiorni.Size = New System.Drawing.Size(500, 22)
        Me._gbFabbisogno.Controls.Add(Me._chkSwitchModeGiorni)
        '
        '_lblGiorniConsegna
        '
        Me._lblGiorniConsegna.Location = New System.Drawing.Point(10, 51)
        Me._lblGiorniConsegna.Name = "_lblGiorniConsegna"
        Me._lblGiorniConsegna.Size = New System.Drawing.Size(230, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblGiorniConsegna)
        '
        '_bnMenoConsegnatoIl
        '
        Me._bnMenoConsegnatoIl.Location = New System.Drawing.Point(250, 45)
        Me._bnMenoConsegnatoIl.Name = "_bnMenoConsegnatoIl"
        Me._bnMenoConsegnatoIl.Size = New System.Drawing.Size(40, 30)
        Me._gbFabbisogno.Controls.Add(Me._bnMenoConsegnatoIl)
        '
        '_txtGiorniConsegnatoIl
        '
        Me._txtGiorniConsegnatoIl.Location = New System.Drawing.Point(295, 49)
        Me._txtGiorniConsegnatoIl.Name = "_txtGiorniConsegnatoIl"
        Me._txtGiorniConsegnatoIl.Size = New System.Drawing.Size(60, 22)
        Me._txtGiorniConsegnatoIl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._gbFabbisogno.Controls.Add(Me._txtGiorniConsegnatoIl)
        '
        '_bnPiuConsegnatoIl
        '
        Me._bnPiuConsegnatoIl.Location = New System.Drawing.Point(360, 45)
        Me._bnPiuConsegnatoIl.Name = "_bnPiuConsegnatoIl"
        Me._bnPiuConsegnatoIl.Size = New System.Drawing.Size(40, 30)
        Me._gbFabbisogno.Controls.Add(Me._bnPiuConsegnatoIl)
        '
        '_DtpConsegnaOrdine
        '
        Me._DtpConsegnaOrdine.Location = New System.Drawing.Point(410, 49)
        Me._DtpConsegnaOrdine.Name = "_DtpConsegnaOrdine"
        Me._DtpConsegnaOrdine.Size = New System.Drawing.Size(110, 22)
        Me._DtpConsegnaOrdine.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._gbFabbisogno.Controls.Add(Me._DtpConsegnaOrdine)
        '
        '_lblDescDataConsegnaOrdine
        '
        Me._lblDescDataConsegnaOrdine.Location = New System.Drawing.Point(10, 80)
        Me._lblDescDataConsegnaOrdine.Name = "_lblDescDataConsegnaOrdine"
        Me._lblDescDataConsegnaOrdine.Size = New System.Drawing.Size(230, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblDescDataConsegnaOrdine)
        '
        '_lblDataConsegnaOrdine
        '
        Me._lblDataConsegnaOrdine.Location = New System.Drawing.Point(250, 80)
        Me._lblDataConsegnaOrdine.Name = "_lblDataConsegnaOrdine"
        Me._lblDataConsegnaOrdine.Size = New System.Drawing.Size(150, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblDataConsegnaOrdine)
        '
        '_lblGiorniCopertura
        '
        Me._lblGiorniCopertura.Location = New System.Drawing.Point(10, 111)
        Me._lblGiorniCopertura.Name = "_lblGiorniCopertura"
        Me._lblGiorniCopertura.Size = New System.Drawing.Size(230, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblGiorniCopertura)
        '
        '_bnMenoCoperturaOrdine
        '
        Me._bnMenoCoperturaOrdine.Location = New System.Drawing.Point(250, 105)
        Me._bnMenoCoperturaOrdine.Name = "_bnMenoCoperturaOrdine"
        Me._bnMenoCoperturaOrdine.Size = New System.Drawing.Size(40, 30)
        Me._gbFabbisogno.Controls.Add(Me._bnMenoCoperturaOrdine)
        '
        '_txtGiorniCoperturaOrdine
        '
        Me._txtGiorniCoperturaOrdine.Location = New System.Drawing.Point(295, 109)
        Me._txtGiorniCoperturaOrdine.Name = "_txtGiorniCoperturaOrdine"
        Me._txtGiorniCoperturaOrdine.Size = New System.Drawing.Size(60, 22)
        Me._txtGiorniCoperturaOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._gbFabbisogno.Controls.Add(Me._txtGiorniCoperturaOrdine)
        '
        '_bnPiuCoperturaOrdine
        '
        Me._bnPiuCoperturaOrdine.Location = New System.Drawing.Point(360, 105)
        Me._bnPiuCoperturaOrdine.Name = "_bnPiuCoperturaOrdine"
        Me._bnPiuCoperturaOrdine.Size = New System.Drawing.Size(40, 30)
        Me._gbFabbisogno.Controls.Add(Me._bnPiuCoperturaOrdine)
        '
        '_DtpDurataOrdine
        '
        Me._DtpDurataOrdine.Location = New System.Drawing.Point(410, 109)
        Me._DtpDurataOrdine.Name = "_DtpDurataOrdine"
        Me._DtpDurataOrdine.Size = New System.Drawing.Size(110, 22)
        Me._DtpDurataOrdine.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._gbFabbisogno.Controls.Add(Me._DtpDurataOrdine)
        '
        '_lblDescOrdinatoFinoa
        '
        Me._lblDescOrdinatoFinoa.Location = New System.Drawing.Point(10, 140)
        Me._lblDescOrdinatoFinoa.Name = "_lblDescOrdinatoFinoa"
        Me._lblDescOrdinatoFinoa.Size = New System.Drawing.Size(230, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblDescOrdinatoFinoa)
        '
        '_lblDataOrdinatoFinoa
        '
        Me._lblDataOrdinatoFinoa.Location = New System.Drawing.Point(250, 140)
        Me._lblDataOrdinatoFinoa.Name = "_lblDataOrdinatoFinoa"
        Me._lblDataOrdinatoFinoa.Size = New System.Drawing.Size(150, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblDataOrdinatoFinoa)
        '
        '_lblChiusuraPrevista
        '
        Me._lblChiusuraPrevista.Location = New System.Drawing.Point(10, 171)
        Me._lblChiusuraPrevista.Name = "_lblChiusuraPrevista"
        Me._lblChiusuraPrevista.Size = New System.Drawing.Size(230, 20)
        Me._gbFabbisogno.Controls.Add(Me._lblChiusuraPrevista)
        '
        '_bnMenoChiusuraPrevista
        '
        Me._bnMenoChiusuraPrevista.Location = New System.Drawing.Point(250, 165)
        Me._bnMenoChiusuraPrevista.Name = "_bnMenoChiusuraPrevista"
        Me._bnMenoChiusuraPrevista.Size = New System.Drawing.Size(40, 30)
        Me._gbFabbisogno.Controls.Add(Me._bnMenoChiusuraPrevista)
        '
        '_txtChiusuraPrevista
        '
        Me._txtChiusuraPrevista.Location = New System.Drawing.Point(295, 169)
        Me._txtChiusuraPrevista.Name = "_txtChiusuraPrevista"
        Me._txtChiusuraPrevista.Size = New System.Drawing.Size(60, 22)
        Me._txtChiusuraPrevista.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._gbFabbisogno.Controls.Add(Me._txtChiusuraPrevista)
        '
        '_bnPiuChiusuraPrevista
        '
        Me._bnPiuChiusuraPrevista.Location = New System.Drawing.Point(360, 165)
        Me._bnPiuChiusuraPrevista.Name = "_bnPiuChiusuraPrevista"
        Me._bnPiuChiusuraPrevista.Size = New System.Drawing.Size(40, 30)
        Me._gbFabbisogno.Controls.Add(Me._bnPiuChiusuraPrevista)
        '
        '_chkByPassScortaSicurezza
        '
        Me._chkByPassScortaSicurezza.Location = New System.Drawing.Point(10, 200)
        Me._chkByPassScortaSicurezza.Name = "_chkByPassScortaSicurezza"
        Me._chkByPassScortaSicurezza.Size = New System.Drawing.Size(500, 22)
        Me._gbFabbisogno.Controls.Add(Me._chkByPassScortaSicurezza)
        '
        '_lblAdeguaImporto
        '
        Me._lblAdeguaImporto.Location = New System.Drawing.Point(10, 25)
        Me._lblAdeguaImporto.Name = "_lblAdeguaImporto"
        Me._lblAdeguaImporto.Size = New System.Drawing.Size(300, 20)
        Me._gbLimitazioni.Controls.Add(Me._lblAdeguaImporto)
        '
        '_TxtFido
        '
        Me._TxtFido.Location = New System.Drawing.Point(320, 22)
        Me._TxtFido.Name = "_TxtFido"
        Me._TxtFido.Size = New System.Drawing.Size(120, 22)
        Me._TxtFido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._gbLimitazioni.Controls.Add(Me._TxtFido)
        '
        '_lblgiorniPerVenduto
        '
        Me._lblgiorniPerVenduto.Location = New System.Drawing.Point(8, 23)
        Me._lblgiorniPerVenduto.Name = "_lblgiorniPerVenduto"
        Me._lblgiorniPerVenduto.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblgiorniPerVenduto)
        '
        '_txtPar_giorniPerVenduto
        '
        Me._txtPar_giorniPerVenduto.Location = New System.Drawing.Point(180, 20)
        Me._txtPar_giorniPerVenduto.Name = "_txtPar_giorniPerVenduto"
        Me._txtPar_giorniPerVenduto.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_giorniPerVenduto)
        '
        '_lblPar_noScortaSicurezza
        '
        Me._lblPar_noScortaSicurezza.Location = New System.Drawing.Point(8, 49)
        Me._lblPar_noScortaSicurezza.Name = "_lblPar_noScortaSicurezza"
        Me._lblPar_noScortaSicurezza.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_noScortaSicurezza)
        '
        '_txtPar_noScortaSicurezza
        '
        Me._txtPar_noScortaSicurezza.Location = New System.Drawing.Point(180, 46)
        Me._txtPar_noScortaSicurezza.Name = "_txtPar_noScortaSicurezza"
        Me._txtPar_noScortaSicurezza.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_noScortaSicurezza)
        '
        '_lblPar_giornichiusuraperiodo
        '
        Me._lblPar_giornichiusuraperiodo.Location = New System.Drawing.Point(8, 75)
        Me._lblPar_giornichiusuraperiodo.Name = "_lblPar_giornichiusuraperiodo"
        Me._lblPar_giornichiusuraperiodo.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_giornichiusuraperiodo)
        '
        '_txtPar_giornichiusuraperiodo
        '
        Me._txtPar_giornichiusuraperiodo.Location = New System.Drawing.Point(180, 72)
        Me._txtPar_giornichiusuraperiodo.Name = "_txtPar_giornichiusuraperiodo"
        Me._txtPar_giornichiusuraperiodo.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_giornichiusuraperiodo)
        '
        '_lblPar_codiceOperatore
        '
        Me._lblPar_codiceOperatore.Location = New System.Drawing.Point(8, 101)
        Me._lblPar_codiceOperatore.Name = "_lblPar_codiceOperatore"
        Me._lblPar_codiceOperatore.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_codiceOperatore)
        '
        '_txtPar_codiceOperatore
        '
        Me._txtPar_codiceOperatore.Location = New System.Drawing.Point(180, 98)
        Me._txtPar_codiceOperatore.Name = "_txtPar_codiceOperatore"
        Me._txtPar_codiceOperatore.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_codiceOperatore)
        '
        '_lblPar_ERR_DESC
        '
        Me._lblPar_ERR_DESC.Location = New System.Drawing.Point(8, 127)
        Me._lblPar_ERR_DESC.Name = "_lblPar_ERR_DESC"
        Me._lblPar_ERR_DESC.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_ERR_DESC)
        '
        '_txtPar_ERR_DESC
        '
        Me._txtPar_ERR_DESC.Location = New System.Drawing.Point(180, 124)
        Me._txtPar_ERR_DESC.Name = "_txtPar_ERR_DESC"
        Me._txtPar_ERR_DESC.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_ERR_DESC)
        '
        '_lblPar_spesaMassima
        '
        Me._lblPar_spesaMassima.Location = New System.Drawing.Point(8, 153)
        Me._lblPar_spesaMassima.Name = "_lblPar_spesaMassima"
        Me._lblPar_spesaMassima.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_spesaMassima)
        '
        '_txtPar_spesaMassima
        '
        Me._txtPar_spesaMassima.Location = New System.Drawing.Point(180, 150)
        Me._txtPar_spesaMassima.Name = "_txtPar_spesaMassima"
        Me._txtPar_spesaMassima.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_spesaMassima)
        '
        '_lblPar_ggApprovigionamento
        '
        Me._lblPar_ggApprovigionamento.Location = New System.Drawing.Point(8, 179)
        Me._lblPar_ggApprovigionamento.Name = "_lblPar_ggApprovigionamento"
        Me._lblPar_ggApprovigionamento.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_ggApprovigionamento)
        '
        '_txtPar_ggApprovigionamento
        '
        Me._txtPar_ggApprovigionamento.Location = New System.Drawing.Point(180, 176)
        Me._txtPar_ggApprovigionamento.Name = "_txtPar_ggApprovigionamento"
        Me._txtPar_ggApprovigionamento.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_ggApprovigionamento)
        '
        '_lblPar_ggFabbisogno
        '
        Me._lblPar_ggFabbisogno.Location = New System.Drawing.Point(8, 205)
        Me._lblPar_ggFabbisogno.Name = "_lblPar_ggFabbisogno"
        Me._lblPar_ggFabbisogno.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_ggFabbisogno)
        '
        '_txtPar_ggFabbisogno
        '
        Me._txtPar_ggFabbisogno.Location = New System.Drawing.Point(180, 202)
        Me._txtPar_ggFabbisogno.Name = "_txtPar_ggFabbisogno"
        Me._txtPar_ggFabbisogno.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_ggFabbisogno)
        '
        '_lblPar_soloVenduto
        '
        Me._lblPar_soloVenduto.Location = New System.Drawing.Point(8, 231)
        Me._lblPar_soloVenduto.Name = "_lblPar_soloVenduto"
        Me._lblPar_soloVenduto.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_soloVenduto)
        '
        '_txtPar_soloVenduto
        '
        Me._txtPar_soloVenduto.Location = New System.Drawing.Point(180, 228)
        Me._txtPar_soloVenduto.Name = "_txtPar_soloVenduto"
        Me._txtPar_soloVenduto.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_soloVenduto)
        '
        '_lblPar_dataF
        '
        Me._lblPar_dataF.Location = New System.Drawing.Point(8, 257)
        Me._lblPar_dataF.Name = "_lblPar_dataF"
        Me._lblPar_dataF.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_dataF)
        '
        '_txtPar_dataF
        '
        Me._txtPar_dataF.Location = New System.Drawing.Point(180, 254)
        Me._txtPar_dataF.Name = "_txtPar_dataF"
        Me._txtPar_dataF.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_dataF)
        '
        '_lblPar_dataI
        '
        Me._lblPar_dataI.Location = New System.Drawing.Point(8, 283)
        Me._lblPar_dataI.Name = "_lblPar_dataI"
        Me._lblPar_dataI.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_dataI)
        '
        '_txtPar_dataI
        '
        Me._txtPar_dataI.Location = New System.Drawing.Point(180, 280)
        Me._txtPar_dataI.Name = "_txtPar_dataI"
        Me._txtPar_dataI.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_dataI)
        '
        '_lblPar_denominazioneFornitore
        '
        Me._lblPar_denominazioneFornitore.Location = New System.Drawing.Point(8, 309)
        Me._lblPar_denominazioneFornitore.Name = "_lblPar_denominazioneFornitore"
        Me._lblPar_denominazioneFornitore.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_denominazioneFornitore)
        '
        '_txtPar_denominazioneFornitore
        '
        Me._txtPar_denominazioneFornitore.Location = New System.Drawing.Point(180, 306)
        Me._txtPar_denominazioneFornitore.Name = "_txtPar_denominazioneFornitore"
        Me._txtPar_denominazioneFornitore.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_denominazioneFornitore)
        '
        '_lblPar_numeroOrdine
        '
        Me._lblPar_numeroOrdine.Location = New System.Drawing.Point(8, 335)
        Me._lblPar_numeroOrdine.Name = "_lblPar_numeroOrdine"
        Me._lblPar_numeroOrdine.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_numeroOrdine)
        '
        '_txtPar_numeroOrdine
        '
        Me._txtPar_numeroOrdine.Location = New System.Drawing.Point(180, 332)
        Me._txtPar_numeroOrdine.Name = "_txtPar_numeroOrdine"
        Me._txtPar_numeroOrdine.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_numeroOrdine)
        '
        '_lblPar_keyaz
        '
        Me._lblPar_keyaz.Location = New System.Drawing.Point(8, 361)
        Me._lblPar_keyaz.Name = "_lblPar_keyaz"
        Me._lblPar_keyaz.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_keyaz)
        '
        '_txtPar_keyaz
        '
        Me._txtPar_keyaz.Location = New System.Drawing.Point(180, 358)
        Me._txtPar_keyaz.Name = "_txtPar_keyaz"
        Me._txtPar_keyaz.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_keyaz)
        '
        '_lblPar_key
        '
        Me._lblPar_key.Location = New System.Drawing.Point(8, 387)
        Me._lblPar_key.Name = "_lblPar_key"
        Me._lblPar_key.Size = New System.Drawing.Size(170, 18)
        Me._grbDebug.Controls.Add(Me._lblPar_key)
        '
        '_txtPar_key
        '
        Me._txtPar_key.Location = New System.Drawing.Point(180, 384)
        Me._txtPar_key.Name = "_txtPar_key"
        Me._txtPar_key.Size = New System.Drawing.Size(200, 20)
        Me._grbDebug.Controls.Add(Me._txtPar_key)
        '
        '_gbPeriodoAnalisiVendite
        '
        Me._gbPeriodoAnalisiVendite.Location = New System.Drawing.Point(12, 8)
        Me._gbPeriodoAnalisiVendite.Name = "_gbPeriodoAnalisiVendite"
        Me._gbPeriodoAnalisiVendite.Size = New System.Drawing.Size(540, 95)
        Me.Controls.Add(Me._gbPeriodoAnalisiVendite)
        '
        '_gbTipoCalcolo
        '
        Me._gbTipoCalcolo.Location = New System.Drawing.Point(12, 108)
        Me._gbTipoCalcolo.Name = "_gbTipoCalcolo"
        Me._gbTipoCalcolo.Size = New System.Drawing.Size(540, 90)
        Me.Controls.Add(Me._gbTipoCalcolo)
        '
        '_gbFabbisogno
        '
        Me._gbFabbisogno.Location = New System.Drawing.Point(12, 203)
        Me._gbFabbisogno.Name = "_gbFabbisogno"
        Me._gbFabbisogno.Size = New System.Drawing.Size(540, 232)
        Me.Controls.Add(Me._gbFabbisogno)
        '
        '_gbLimitazioni
        '
        Me._gbLimitazioni.Location = New System.Drawing.Point(12, 440)
        Me._gbLimitazioni.Name = "_gbLimitazioni"
        Me._gbLimitazioni.Size = New System.Drawing.Size(540, 55)
        Me.Controls.Add(Me._gbLimitazioni)
        '
        '_grbDebug
        '
        Me._grbDebug.Location = New System.Drawing.Point(570, 8)
        Me._grbDebug.Name = "_grbDebug"
        Me._grbDebug.Size = New System.Drawing.Size(390, 420)
        Me.Controls.Add(Me._grbDebug)
        '
        '_pcbBarra
        '
        Me._pcbBarra.Location = New System.Drawing.Point(12, 500)
        Me._pcbBarra.Name = "_pcbBarra"
        Me._pcbBarra.Size = New System.Drawing.Size(540, 30)
        Me._pcbBarra.Visible = False
        Me.Controls.Add(Me._pcbBarra)
        '
        '_bnEsegui
        '
        Me._bnEsegui.Location = New System.Drawing.Point(300, 540)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(120, 40)
        Me.Controls.Add(Me._bnEsegui)
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.Location = New System.Drawing.Point(432, 540)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me.Controls.Add(Me._bnAnnulla)
        '
        'Orologio2
        '
        Me.Orologio2.Interval = 50
        '
        'A114_OrdiniAutomatico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 595)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A114_OrdiniAutomatico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbBarra, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbPeriodoAnalisiVendite.ResumeLayout(False)
        Me._gbPeriodoAnalisiVendite.PerformLayout()
        Me._gbTipoCalcolo.ResumeLayout(False)
        Me._gbTipoCalcolo.PerformLayout()
        Me._gbFabbisogno.ResumeLayout(False)
        Me._gbFabbisogno.PerformLayout()
        Me._gbLimitazioni.ResumeLayout(False)
        Me._gbLimitazioni.PerformLayout()
        Me._grbDebug.ResumeLayout(False)
        Me._grbDebug.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
