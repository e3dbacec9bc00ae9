Partial Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl

#Region " Component Designer generated code "
    Friend WithEvents _gbGiacenzeArt As System.Windows.Forms.GroupBox
    Friend WithEvents _txtGiacPezziSingoli As System.Windows.Forms.TextBox
    Friend WithEvents _txtGiacConfezioni As System.Windows.Forms.TextBox
    Friend WithEvents _txtGiacInUdmRiord As System.Windows.Forms.TextBox
    Friend WithEvents _txtUdmRiordino As System.Windows.Forms.TextBox
    Friend WithEvents _lblGiacenze As System.Windows.Forms.Label
    Friend WithEvents _gbTotQtaArt As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblInsertOrdine As System.Windows.Forms.Label
    Friend WithEvents _pgLista As System.Windows.Forms.TabPage
    Friend WithEvents _txtListaTotOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblListaTotOrdine As System.Windows.Forms.Label
    Friend WithEvents _cmbListaOrdineSelezionato As System.Windows.Forms.ComboBox
    Friend WithEvents _lblListaOrdineSel As System.Windows.Forms.Label
    Friend WithEvents _pgTotali As System.Windows.Forms.TabPage
    Friend WithEvents _txtTotaliTotOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliTotOrdine As System.Windows.Forms.Label
    Friend WithEvents _cmbTotaliOrdineSelezionato As System.Windows.Forms.ComboBox
    Friend WithEvents _lblTotaliOrdineSel As System.Windows.Forms.Label
    Friend WithEvents _gbTotaliDettaglio As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotaleLordoOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleVenti As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleDieci As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleQuattro As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleEsente As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliLordo As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleEsente As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleQuattro As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleDieci As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleVenti As System.Windows.Forms.Label
    Friend WithEvents _txtTotaleIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliIva As System.Windows.Forms.Label
    Friend WithEvents _txtIvaVenti As System.Windows.Forms.TextBox
    Friend WithEvents _txtIvaDieci As System.Windows.Forms.TextBox
    Friend WithEvents _txtIvaQuattro As System.Windows.Forms.TextBox
    Friend WithEvents _txtIvaEsente As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliIvaEsente As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliIvaQuattro As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliIvaDieci As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliIvaVenti As System.Windows.Forms.Label
    Friend WithEvents _txtTotaleImponibile As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliImponibile As System.Windows.Forms.Label
    Friend WithEvents _txtImponibileVenti As System.Windows.Forms.TextBox
    Friend WithEvents _txtImponibileDieci As System.Windows.Forms.TextBox
    Friend WithEvents _txtImponibileQuattro As System.Windows.Forms.TextBox
    Friend WithEvents _txtImponibileEsente As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliImpEsente As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliImpQuattro As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliImpDieci As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliImpVenti As System.Windows.Forms.Label
    Friend WithEvents _gbTotaliStampe As System.Windows.Forms.GroupBox
    Friend WithEvents _bnStampaReport As System.Windows.Forms.Button
    Friend WithEvents _bnU88DataFax As System.Windows.Forms.Button
    Friend WithEvents _bnStampaReportTabacchi As System.Windows.Forms.Button
    Friend WithEvents _gridIntestazioni As ElriTor.DataGridPlus
    Friend WithEvents _gridUltimiArticoli As ElriTor.DataGridPlus
    Friend WithEvents _gridLista As ElriTor.DataGridPlus
    Friend WithEvents _gbTotaliInfoOrdine As System.Windows.Forms.GroupBox
    Friend WithEvents _lblTotaliLordoPrzVen_saldare As System.Windows.Forms.Label
    Friend WithEvents _txtTotPrezzoVendite_saldare As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliNumArticoli As System.Windows.Forms.Label
    Friend WithEvents _txtTotArticoliOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _txtTipoPagamentoOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliPagamento As System.Windows.Forms.Label

#End Region

End Class
