Partial Class A114_OrdiniAutomatico
    Inherits System.Windows.Forms.Form

    Friend WithEvents _pcbBarra As System.Windows.Forms.PictureBox
    Friend WithEvents _gbLimitazioni As System.Windows.Forms.GroupBox
    Friend WithEvents _TxtFido As System.Windows.Forms.TextBox
    Friend WithEvents _lblAdeguaImporto As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    Friend WithEvents _gbTipoCalcolo As System.Windows.Forms.GroupBox
    Friend WithEvents _bnPiuGiorniVenduto As System.Windows.Forms.Button
    Friend WithEvents _bnMenoGiorniVenduto As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniVenduto As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneCalcolo As System.Windows.Forms.Label
    Friend WithEvents _rdbVendutoMedio As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbOttimizzato As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbVenduto As System.Windows.Forms.RadioButton
    Friend WithEvents _gbFabbisogno As System.Windows.Forms.GroupBox
    Friend WithEvents _chkByPassScortaSicurezza As System.Windows.Forms.CheckBox
    Friend WithEvents _bnPiuChiusuraPrevista As System.Windows.Forms.Button
    Friend WithEvents _bnMenoChiusuraPrevista As System.Windows.Forms.Button
    Friend WithEvents _txtChiusuraPrevista As System.Windows.Forms.TextBox
    Friend WithEvents _lblChiusuraPrevista As System.Windows.Forms.Label
    Friend WithEvents _lblGiorniConsegna As System.Windows.Forms.Label
    Friend WithEvents _lblGiorniCopertura As System.Windows.Forms.Label
    Friend WithEvents _chkSwitchModeGiorni As System.Windows.Forms.CheckBox
    Friend WithEvents _bnPiuConsegnatoIl As System.Windows.Forms.Button
    Friend WithEvents _bnMenoConsegnatoIl As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniConsegnatoIl As System.Windows.Forms.TextBox
    Friend WithEvents _bnPiuCoperturaOrdine As System.Windows.Forms.Button
    Friend WithEvents _bnMenoCoperturaOrdine As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniCoperturaOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _DtpDurataOrdine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblDescDataConsegnaOrdine As System.Windows.Forms.Label
    Friend WithEvents _lblDataConsegnaOrdine As System.Windows.Forms.Label
    Friend WithEvents _lblDescOrdinatoFinoa As System.Windows.Forms.Label
    Friend WithEvents _lblDataOrdinatoFinoa As System.Windows.Forms.Label
    Friend WithEvents _DtpConsegnaOrdine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _gbPeriodoAnalisiVendite As System.Windows.Forms.GroupBox
    Friend WithEvents _lblGiorniVendite As System.Windows.Forms.Label
    Friend WithEvents _bnPiu As System.Windows.Forms.Button
    Friend WithEvents _bnMeno As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniChiusuraPeriodoConsiderato As System.Windows.Forms.TextBox
    Friend WithEvents _lblGiorniChiusuraAttivita As System.Windows.Forms.Label
    Friend WithEvents _dtpDataFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblFinePeriodo As System.Windows.Forms.Label
    Friend WithEvents _dtpDataInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblInizioPeriodo As System.Windows.Forms.Label
    Friend WithEvents Orologio2 As System.Windows.Forms.Timer
    Friend WithEvents _grbDebug As System.Windows.Forms.GroupBox
    Friend WithEvents _lblgiorniPerVenduto As System.Windows.Forms.Label

End Class
