' Hosts the goods-receipt screen for shipped orders: a user control whose constructor builds the
' layout, applies captions and formats three grids, and whose public members are called by a
' parent form to drive it. The shared DataSet _ds holds the ORDINI_SPEDITI table, and _rowOrdini
' selects the order row that the article setters read. Setting Fornitore fills the supplier box,
' which triggers the payment and order-number lookups. Setting Articolo or Confezione fills the
' insert page and relabels the parent's buttons, so a parent holding those buttons and a chosen
' order row are needed first. Every routine reports exceptions through MSG_ERR and then returns.
Imports System.Data.OleDb

Imports ElriTor.FunctionGrd
Imports ElriTor.GestioneFile
Imports ElriTor.Stringhe
Imports ElriTor.LIBTelecom_Library
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.FunctionDB
Imports ElriTor.FunzioniDate
Imports ElriTor.GUARDIAN
Imports ElriTor.OLD_FUNCTION


Partial Public Class OrdiniRicezione
    Inherits System.Windows.Forms.UserControl

    ' /////////////////////////////////////////////////////////////
    ' Dichiarazione delle variabili
    ' ///////////////////////////////////////////////////////////////

    Public _IVAVENTI As Boolean = False

    ''' <summary>
    ''' Shared data source for this control: the ORDINI_SPEDITI table in it is indexed by the order
    ''' combo's SelectedIndex and by _rowOrdini, and the whole set is passed to CalculateTotArticolo
    ''' and LoadComboPagamenti.
    ''' </summary>
    Private _ds As New System.Data.DataSet

#Region " Costructor "
    ''' <summary>
    ''' Builds the control in a fixed order: designer controls, shop-mode hiding, member state,
    ''' field formatting, captions, and grid formatting last. If any step throws, the rest of the
    ''' Try is skipped and the error is only reported, so the constructor still returns an instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

            ' Nasconde i bottoni per gli shop
            If _Mod_SHOP Then
                ' In shop mode both print/fax buttons are hidden, while CaricaTesti still sets
                ' their captions.
                _bnU88DataFax.Visible = False
                _bnStampaReportTabacchi.Visible = False
            End If

            With Me
                ' The field initializer already created a DataSet; it is replaced here, so the
                ' control always starts with an empty set.
                ._ds = New DataSet()

                ' tutte queste valorizzazioni falsate/vuote di default
                ' vengono gestite nella routine InizializzaVariabiliMembro
                ._isProvByListaArticoli = False
                ._TablesAlreadyAdded = False
                ._TablesAlreadyAddedGridUltimiArticoli = False
                ._TablesAlreadyAddedGridListaArticoli = False
                ._isProvByOrdineAutomatico = False
                ._codeVoceCliente = ""
                ' Row pointers start at -1 to mean no selection; the article setters read row
                ' _rowOrdini and fail until it is set to a real row.
                ._rowCurrListaArticoli = -1
                ._rowUltArtIns = -1
                ._rowOrdini = -1
                ._codArticle = ""
                ._countRigheArticoliEliminati = 0

                ' Formatting runs before captions and grids; it only sets control properties and
                ' does not depend on data in _ds.
                Call .FormattazioneCampi()
            End With

            ' Captions must be set before the grids are formatted, though nothing in CaricaTesti
            ' reads the grids.
            Call CaricaTesti()
            'Chiamata sempre alla fine del sub new
            Call MetodiGriglie.MODFormatGridIntestazioni("ORDINI_SPEDITI", _gridIntestazioni, _TablesAlreadyAdded)
            ' The three "already added" flags were just set to False above, so each grid formatter
            ' sees its tables as not yet attached; the order-automatic flag is also False at this
            ' point.
            Call MetodiGriglie.MODFormatGridUltimiArticoli(_gridUltimiArticoli, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)
            Call MetodiGriglie.MODFormatGridListaArticoli(_gridLista, _TablesAlreadyAddedGridListaArticoli)

        Catch ex As Exception
            ' Reports the error and swallows it, leaving any later setup steps undone.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Subs Private"
    ''' <summary>
    ''' Fills every caption from the text lookup _DG, using keys 08080001 to 08080067 in sequence; a
    ''' key with no text affects only its own control's caption.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("08080001")
                ._chkDaSaldare.Text = _DG("08080002")
                ._lblQtaDaSaldare.Text = _DG("08080003")
                ._gbInfoDDT.Text = _DG("08080004")
                ._lblDataDDT.Text = _DG("08080005")
                ._lblDataEvasione.Text = _DG("08080006")
                ._pgIntestazione.Text = _DG("08080007")
                ._pgInsert.Text = _DG("08080008")
                ._pgLista.Text = _DG("08080009")
                ._pgTotali.Text = _DG("08080010")
                ._gbEmittente.Text = _DG("08080011")
                ._gbInfoFornitori.Text = _DG("08080012")
                ._gbIntestazioneOrdini.Text = _DG("08080013")
                ._lblAzienda.Text = _DG("08080014")
                ._lblDeposito.Text = _DG("08080015")
                ._lblTipologiaPagamento.Text = _DG("08080016")
                ._lblNumOrdPrec.Text = _DG("08080017")
                ._lblDenominazione.Text = _DG("08080018")
                ._lblDataCreazione.Text = _DG("08080019")
                ._lblNumOrdine.Text = _DG("08080020")
                ._lblIntertTotOrdine.Text = _DG("08080021")
                ._gbInfoArt.Text = _DG("08080022")
                ._gbInserimentoArt.Text = _DG("08080023")
                ._gbGiacenzeArt.Text = _DG("08080024")
                ._gbTotQtaArt.Text = _DG("08080025")
                ._lblInsertOrdine.Text = _DG("08080026")
                ._lblAGIO.Text = _DG("08080027")
                ._chkInPromozione.Text = _DG("08080028")
                ._lblPreUniVendita.Text = _DG("08080029")
                ._lblCliente.Text = _DG("08080030")
                ._lblUdm.Text = _DG("08080031")
                ._lblQta.Text = _DG("08080032")
                ._lblPreTot.Text = _DG("08080033")
                ._lblPreUni.Text = _DG("08080034")
                ._lblCodiceBarre.Text = _DG("08080035")
                ._lblCodice.Text = _DG("08080036")
                ._lblDenArticolo.Text = _DG("08080037")
                ._lblGiacenze.Text = _DG("08080038")
                ._lblListaTotOrdine.Text = _DG("08080039")
                ._lblListaOrdineSel.Text = _DG("08080040")
                ._lblTotaliTotOrdine.Text = _DG("08080041")
                ._lblTotaliOrdineSel.Text = _DG("08080042")

                ._gbTotaliInfoOrdine.Text = _DG("08080043")
                ._gbTotaliStampe.Text = _DG("08080044")

                ._lblTotaliLordo.Text = _DG("08080045")
                ._lblTotaliTotaleEsente.Text = _DG("08080046")
                ._lblTotaliTotaleQuattro.Text = _DG("08080047")
                ._lblTotaliTotaleDieci.Text = _DG("08080048")
                ._lblTotaliTotaleVenti.Text = _DG("08080049")

                ._lblTotaliIva.Text = _DG("08080050")
                ._lblTotaliIvaEsente.Text = _DG("08080051")
                ._lblTotaliIvaQuattro.Text = _DG("08080052")
                ._lblTotaliIvaDieci.Text = _DG("08080053")
                ._lblTotaliIvaVenti.Text = _DG("08080054")

                ._lblTotaliImponibile.Text = _DG("08080055")
                ._lblTotaliImpEsente.Text = _DG("08080056")
                ._lblTotaliImpQuattro.Text = _DG("08080057")
                ._lblTotaliImpDieci.Text = _DG("08080058")
                ._lblTotaliImpVenti.Text = _DG("08080059")

                ._lblTotaliNumArticoli.Text = _DG("08080060")
                ._lblTotaliPagamento.Text = _DG("08080061")

                ._bnStampaReport.Text = _DG("08080062")
                ._bnU88DataFax.Text = _DG("08080063")
                ._bnStampaReportTabacchi.Text = _DG("08080064")

                ' Caption key 08080065 is for the gross sale total on the receipt totals page.
                ._lblTotaliLordoPrzVen_ricezione.Text = _DG("08080065") ' Totale Lordo Vendita

                ._gbTotaliDettaglio.Text = _DG("08080066")

                ._lblNumeroDDT.Text = _DG("08080067")

            End With

        Catch Ex As Exception
            Call MSG_ERR(TraceErr(Ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this only calls Clear on the quantity box with False; any focus behaviour
    ''' comes from Clear.
    ''' </summary>
    Public Sub SetFocusOnTxtQta()
        Call Clear(_txtQta, False)
    End Sub

    ''' <summary>
    ''' Exposes the order-selection combo itself, so callers can read or change its selection and
    ''' items directly.
    ''' </summary>
    Public ReadOnly Property InsertOrdineSelezionato() As ComboBox
        Get
            Return _cmbInsertOrdineSelezionato
        End Get
    End Property

    Public ReadOnly Property DenominazioneFornitoreOnCombo() As String
        Get
            ' The combo's SelectedIndex is used as a row index into ORDINI_SPEDITI, so the combo
            ' items must be listed in the same order as the table rows. With no selection (-1) or
            ' no table loaded, this throws, because there is no Try here.
            Return _ds.Tables("ORDINI_SPEDITI").Rows(_cmbInsertOrdineSelezionato.SelectedIndex)("DENOMINAZIONEFORNITORE").ToString
        End Get
    End Property

    Public ReadOnly Property TabControl() As TabControl
        Get
            Return _tabRicezione
        End Get
    End Property

#Region " Gestiti dal Costrutture new() "
    ''' <summary>
    ''' Totals, tax and stock boxes are made read-only. Setting BackColor to white and ForeColor to
    ''' black overrides the greyed look WinForms gives read-only text boxes, so computed values stay
    ''' easy to read.
    ''' </summary>
    Private Sub FormattazioneCampi()
        'TextBox non editabili

        _txtPrzTot.ReadOnly = True
        _txtPrzTot.BackColor = Color.White
        _txtPrzTot.ForeColor = Color.Black
        _txtAgio.ReadOnly = True
        _txtPrzVendita.ReadOnly = True

        'Scheda totali: 

        _txtTotaleDieci.ReadOnly = True
        _txtTotaleDieci.BackColor = Color.White
        _txtTotaleDieci.ForeColor = Color.Black
        _txtTotaleEsente.ReadOnly = True
        _txtTotaleEsente.BackColor = Color.White
        _txtTotaleEsente.ForeColor = Color.Black
        _txtTotaleImponibile.ReadOnly = True
        _txtTotaleImponibile.BackColor = Color.White
        _txtTotaleImponibile.ForeColor = Color.Black
        _txtTotaleIva.ReadOnly = True
        _txtTotaleIva.BackColor = Color.White
        _txtTotaleIva.ForeColor = Color.Black
        _txtTotaleLordoOrdine.ReadOnly = True
        _txtTotaleLordoOrdine.BackColor = Color.White
        _txtTotaleLordoOrdine.ForeColor = Color.Black
        _txtTotaleQuattro.ReadOnly = True
        _txtTotaleQuattro.BackColor = Color.White
        _txtTotaleQuattro.ForeColor = Color.Black
        _txtTotaleVenti.ReadOnly = True
        _txtTotaleVenti.BackColor = Color.White
        _txtTotaleVenti.ForeColor = Color.Black
        _txtTotaliTotOrdine.ReadOnly = True
        _txtTotaliTotOrdine.BackColor = Color.White
        _txtTotaliTotOrdine.ForeColor = Color.Black
        _txtTotArticoliOrdine.ReadOnly = True
        _txtTotArticoliOrdine.BackColor = Color.White
        _txtTotArticoliOrdine.ForeColor = Color.Black
        _txtTipoPagamentoOrdine.ReadOnly = True
        _txtTipoPagamentoOrdine.BackColor = Color.White
        _txtTipoPagamentoOrdine.ForeColor = Color.Black

        _txtImponibileDieci.ReadOnly = True
        _txtImponibileDieci.BackColor = Color.White
        _txtImponibileDieci.ForeColor = Color.Black
        _txtImponibileEsente.ReadOnly = True
        _txtImponibileEsente.BackColor = Color.White
        _txtImponibileEsente.ForeColor = Color.Black
        _txtImponibileQuattro.ReadOnly = True
        _txtImponibileQuattro.BackColor = Color.White
        _txtImponibileQuattro.ForeColor = Color.Black
        _txtImponibileVenti.ReadOnly = True
        _txtImponibileVenti.BackColor = Color.White
        _txtImponibileVenti.ForeColor = Color.Black
        _txtIvaDieci.ReadOnly = True
        _txtIvaDieci.BackColor = Color.White
        _txtIvaDieci.ForeColor = Color.Black
        _txtIvaEsente.ReadOnly = True
        _txtIvaEsente.BackColor = Color.White
        _txtIvaEsente.ForeColor = Color.Black
        _txtIvaQuattro.ReadOnly = True
        _txtIvaQuattro.BackColor = Color.White
        _txtIvaQuattro.ForeColor = Color.Black
        _txtIvaVenti.ReadOnly = True
        _txtIvaVenti.BackColor = Color.White
        _txtIvaVenti.ForeColor = Color.Black


        ' Money fields are right-aligned and the article count is centred; the order total box is
        ' also read-only and red so it stands out from editable inputs.
        _txtTotArticolo.TextAlign = HorizontalAlignment.Center
        _txtInsertTotOrdine.TextAlign = HorizontalAlignment.Right
        _txtPrzAcq.TextAlign = HorizontalAlignment.Right
        _txtPrzTot.TextAlign = HorizontalAlignment.Right

        _txtTotArticolo.ReadOnly = True
        _txtInsertTotOrdine.ReadOnly = True

        _txtUdmRiordino.ReadOnly = True
        _txtGiacInUdmRiord.ReadOnly = True
        _txtGiacPezziSingoli.ReadOnly = True
        _txtGiacConfezioni.ReadOnly = True


        ' These three list boxes start hidden; nothing in this file shows them again.
        _lstClienti.Visible = False
        _lstCodiceArtForn.Visible = False
        _lstDenominazioneArticolo.Visible = False

        _txtInsertTotOrdine.ForeColor = Color.Red
        _txtTotaliTotOrdine.ReadOnly = True
        _txtTotaliTotOrdine.TextAlign = HorizontalAlignment.Right
        _txtQtaDaSaldare.ReadOnly = True
        _txtQtaDaSaldare.BackColor = Color.White
        _txtQtaDaSaldare.ForeColor = Color.Black
    End Sub
#End Region

    ''' <summary>
    ''' Resets per-order state so the control can be reused for another receipt. Unlike the
    ''' constructor, it leaves _isProvByListaArticoli, _isProvByOrdineAutomatico and
    ''' _countRigheArticoliEliminati as they are.
    ''' </summary>
    Public Sub InizializzaVariabiliMembro()
        Try
            With Me
                ' Reset drops every table and relation in _ds. Until ORDINI_SPEDITI is loaded
                ' again, DenominazioneFornitoreOnCombo and the article setters will throw.
                ._ds.Reset()

                ' The flags go back to False so the grid formatters treat their tables as not yet
                ' added on the next load.
                ._TablesAlreadyAdded = False
                ._TablesAlreadyAddedGridUltimiArticoli = False
                ._TablesAlreadyAddedGridListaArticoli = False
                ._codeVoceCliente = ""
                ._rowCurrListaArticoli = -1
                ._rowUltArtIns = -1
                ._rowOrdini = -1
                ._codArticle = ""
            End With
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored tab index; nothing in this file updates _selectedIndexOnTabControl.
    ''' </summary>
    Public ReadOnly Property SelectedIndexOnTabControl() As Short
        Get
            Return _selectedIndexOnTabControl
        End Get
    End Property


#End Region

#Region "Property Public"
    ''' <summary>
    ''' Write-only entry point for choosing a supplier. It needs Me.Parent to contain a Button named
    ''' by BOTTONE_ANNULLA, otherwise the CType or the Parent access throws, and there is no Try
    ''' here.
    ''' </summary>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal Value As String)

            ' When the supplier box's text changes, _txtDenFornitore_TextChanged runs the
            ' order-number and default-payment lookups before the lines below.
            WriteTextValue(_txtDenFornitore, Value)
            CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08080501")
            ' Clear runs on the payment combo after the TextChanged handler may already have
            ' filled it from the default payment.
            Call Clear(_cmbPagamenti, False)

        End Set
    End Property

    ''' <summary>
    ''' Loads a single article into the insert page. If Codice is Nothing, only _codArticle is
    ''' blanked and the quantity box is cleared; the other fields keep their previous values.
    ''' </summary>
    Public WriteOnly Property Articolo() As ElriTor.Values.Article
        Set(ByVal Value As ElriTor.Values.Article)
            Dim Giacenza As Double
            Dim TotartInOrd As Double
            Dim giacConf As Double
            Dim GiacInUdmRiord As Double

            Try
                ' A non-Nothing code is the only condition checked; the other fields of Value are
                ' written as they come.
                If Not IsNothing(Value.Codice) Then
                    _codArticle = Value.Codice
                    WriteTextValue(_txtDenArticolo, Value.Denominazione)
                    WriteTextValue(_txtCodArtForn, Value.CodeArtFornitore)
                    WriteTextValue(_txtPrzVendita, Value.PrezzoVendita)
                    WriteTextValue(_txtPrzAcq, Value.PrezzoAcquisto)
                    WriteTextValue(_txtAgio, Value.Agio)

                    'NUOVE CHIAMATE PER DATI DA CARICARE IN INSERIMENTO
                    WriteTextValue(_txtPrzVendita, Value.PrezzoVendita)
                    WriteTextValue(_txtUdmRiordino, Value.UnitiesInRiordino)
                    WriteTextValue(_txtTotArticolo, "0")

                    _cmbUnita.Text = Value.UnitiesInRiordino
                    _chkInPromozione.Checked = Value.InPromozione


                    ' The quantity already in the order is looked up by the CODORDINE of row
                    ' _rowOrdini and the article's supplier code and name. With _rowOrdini still
                    ' -1, this throws, and the Catch below skips every remaining step, including
                    ' the button updates.
                    TotartInOrd = CalculateTotArticolo(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, Value.CodeArtFornitore, Value.Denominazione, _ds)
                    WriteTextValue(_txtTotArticolo, TotartInOrd)

                    ' Giacenza Calcolata in Udm riordino
                    GiacInUdmRiord = CalculateGiagenzaInUdmRiordino(Value.Codice).ToString()

                    ' Stock is shown three ways: in the reorder unit, as single pieces
                    ' (GetGiacenzaArticolo) and in packages (GetTotaleArticoliInConfezioni), all
                    ' keyed by the stored article code.
                    WriteTextValue(_txtGiacInUdmRiord, GiacInUdmRiord)


                    Giacenza = GetGiacenzaArticolo(_codArticle)

                    giacConf = GetTotaleArticoliInConfezioni(_codArticle)

                    WriteTextValue(_txtGiacConfezioni, giacConf)
                    WriteTextValue(_txtGiacPezziSingoli, Giacenza)

                    'Cancella la TEXTBOX delle Quantità
                    WriteTextValue(_txtQta, "")

                    ' The parent's insert and cancel buttons are relabelled for article mode, and
                    ' the delete button is disabled while a new article is being entered.
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08080502")
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08080503")
                Else
                    ' An article with no code leaves _codArticle empty, so later steps that key on
                    ' it have no article.
                    _codArticle = ""
                End If

                ' Runs in both branches, so the quantity box is handled the same way whether or
                ' not an article was loaded.
                Call Clear(_txtQta, False)

            Catch Ex As Exception
                Call MSG_ERR(TraceErr(Ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Same flow as Articolo, but it reads the fields of a package record (CodiceArtFornitore,
    ''' PrezzoVen, Prezzoacq, UdmRiordino) and uses its own button captions.
    ''' </summary>
    Public WriteOnly Property Confezione() As ElriTor.Values.Confezione
        Set(ByVal Value As ElriTor.Values.Confezione)
            Dim Giacenza As Double
            Dim TotartInOrd As Double
            Dim giacConf As Double
            Dim GiacInUdmRiord As Double


            Try
                If Not IsNothing(Value.Codice) Then
                    _codArticle = Value.Codice
                    WriteTextValue(_txtDenArticolo, Value.Denominazione)
                    WriteTextValue(_txtCodArtForn, Value.CodiceArtFornitore)
                    WriteTextValue(_txtPrzVendita, Value.PrezzoVen)
                    WriteTextValue(_txtPrzAcq, Value.Prezzoacq)
                    WriteTextValue(_txtAgio, Value.Agio)

                    'NUOVE CHIAMATE PER DATI DA CARICARE IN INSERIMENTO!!!
                    WriteTextValue(_txtUdmRiordino, Value.UdmRiordino)
                    WriteTextValue(_txtTotArticolo, "0")

                    _cmbUnita.Text = Value.UdmRiordino
                    _chkInPromozione.Checked = Value.InPromozione

                    ' As with Articolo, this reads row _rowOrdini of ORDINI_SPEDITI, so an order
                    ' row must be selected first or the whole setter stops at the Catch.
                    TotartInOrd = CalculateTotArticolo(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, Value.CodiceArtFornitore, Value.Denominazione, _ds)
                    WriteTextValue(_txtTotArticolo, TotartInOrd.ToString)

                    GiacInUdmRiord = CalculateGiagenzaInUdmRiordino(Value.Codice).ToString()
                    WriteTextValue(_txtGiacInUdmRiord, GiacInUdmRiord)


                    Giacenza = GetGiacenzaArticolo(_codArticle)

                    giacConf = GetTotaleArticoliInConfezioni(_codArticle)

                    WriteTextValue(_txtGiacConfezioni, giacConf)
                    WriteTextValue(_txtGiacPezziSingoli, Giacenza)

                    'Cancella la TEXTBOX delle Quantità
                    WriteTextValue(_txtQta, "")
                    Call Clear(_txtQta, False)
                    ' Caption keys 08080504/08080505 differ from the article ones, so the parent's
                    ' buttons show which kind of item is being inserted.
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08080504")
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08080505")
                Else
                    _codArticle = ""
                End If

                Call Clear(_txtQta, False)

            Catch Ex As Exception
                Call MSG_ERR(TraceErr(Ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try
        End Set
    End Property

#End Region

#Region "Funzioni di Evento"
    ''' <summary>
    ''' Runs on every text change of the supplier box, including changes made by the Fornitore
    ''' setter. Each change repeats both lookups with the current text.
    ''' </summary>
    Private Sub _txtDenFornitore_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDenFornitore.TextChanged
        Dim tipoPagamento As String
        Dim NOrdPrec As Integer

        Try
            'FUNZIONE PER RICAVARE IL NUMERO DELL'ULTIMO ORDINE INSERITO X IL FORNITORE 
            NOrdPrec = FindNumeroOrdinePrecedente(_txtDenFornitore.Text)
            ' The proposed new order number is one more than the last one found for the supplier:
            ' if the lookup returns 41, the previous box shows 41 and the new one shows 42.
            WriteTextValue(_txtNOrdPrec, NOrdPrec)
            WriteTextValue(_txtNOrd, NOrdPrec + 1)

            'FUNZIONE PER LA RICERCA DEL PAGAMENTO DI DEFAULT DI UN FORNITORE
            tipoPagamento = FindTipoPagamentoByFornitore(_txtDenFornitore.Text)
            ' The default payment text is set before the combo's items are loaded from _ds.
            _cmbPagamenti.Text = tipoPagamento
            Call LoadComboPagamenti(_cmbPagamenti, _ds)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

End Class
