Partial Class A027_Confezioni
    Inherits System.Windows.Forms.Form

#Region "Controlli dichiarati in WithEvents"
    Friend WithEvents _gbGiacenza As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txtGiacenza As System.Windows.Forms.TextBox
    Friend WithEvents _gbCodiceBarre As System.Windows.Forms.GroupBox
    Friend WithEvents _bnStampaBarcode As System.Windows.Forms.Button
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _lblUnitaInConf As System.Windows.Forms.Label
    Friend WithEvents _gbGenerale As System.Windows.Forms.GroupBox
    Friend WithEvents _txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _bnFornitore As System.Windows.Forms.Button
    Friend WithEvents _lblFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtQtaInConfezione As System.Windows.Forms.TextBox
    Friend WithEvents _chkConfDefault As System.Windows.Forms.CheckBox
    Friend WithEvents _lblDa As System.Windows.Forms.Label
    Friend WithEvents _lblQtaInConfezione As System.Windows.Forms.Label
    Friend WithEvents _txtConfezione As System.Windows.Forms.TextBox
    Friend WithEvents _lblConfezione As System.Windows.Forms.Label
    Friend WithEvents _gbPrezzi As System.Windows.Forms.GroupBox
    Friend WithEvents _bnArtFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtCodConfFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodConfezioneFornitore As System.Windows.Forms.Label
    Friend WithEvents _lblEuroAcquisto As System.Windows.Forms.Label
    Friend WithEvents _txtValScontoMaggVendita As System.Windows.Forms.TextBox
    Friend WithEvents _lblEuroVendita As System.Windows.Forms.Label
    Friend WithEvents _txtValScontoMaggAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblValScontoMaggAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblValScontoMaggVendita As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoVendita As System.Windows.Forms.Label
    Friend WithEvents _gbGestScontistica As System.Windows.Forms.GroupBox
    Friend WithEvents _txtAliqMaggVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqScontoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtMaggVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtScontoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggVendita As System.Windows.Forms.Label
    Friend WithEvents _lblAliqScontoVendita As System.Windows.Forms.Label
    Friend WithEvents _lblMaggVendita As System.Windows.Forms.Label
    Friend WithEvents _lblScontoVendita As System.Windows.Forms.Label
    Friend WithEvents _txtAliqMaggAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqScontoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _txtMaggAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _txtScontoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblAliqScontoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblMaggAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblScontoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
#End Region
End Class
