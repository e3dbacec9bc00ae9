Imports Microsoft.Office.Interop
Imports ElriTor
Imports ElriTor.OLD_FUNCTION

Partial Public Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl

#Region "Dichiarazioni variabili globali, metodo new() e variabili membro"

    'Variabili globali 
#End Region

#Region " EVENTI dei buttons "

#End Region


#Region " New "

    ''' <summary>
    ''' _ds is created again in the constructor. After that, InizializzaVariabiliMembro only empties
    ''' it and never replaces it.
    ''' </summary>
    Dim _ds As New DataSet
    Private _IVAVENTI As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because every later step touches designer controls.
    ''' FormattazioneCampi and CaricaTesti then run before the grids are formatted.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Try
            'QUESTA CHIAMATA E' RICHIESTA DAL PROGETTISTA
            InitializeComponent()

            ' In shop mode, the fax and tobacco report buttons are hidden as soon as the control
            ' is built. Their texts are still loaded.
            If GUARDIAN._Mod_SHOP Then
                _bnU88DataFax.Visible = False
                _bnStampaReportTabacchi.Visible = False
            End If

            ' Row indexes use -1 to mean "no row", and codes use "" to mean "no item". Members
            ' that read a row, such as Articolo and Confezione, depend on _rowOrdini being set to
            ' a real row first.
            With Me
                'Azzera le tabelle del dataset utilizzato nella gestione degli ordini
                ._ds = New DataSet
                'Inizializza variabile membro "_isProvByListaArticoli"
                ._isProvByListaArticoli = False
                'Inizializza variabile membro "TablesAlreadyAdded"
                ._TablesAlreadyAdded = False
                'Inizializza variabile membro "TablesAlreadyAddedGridUltimiArticoli"
                ._TablesAlreadyAddedGridUltimiArticoli = False
                'Inizializza variabile membro "TablesAlreadyAddedGridListaArticoli"
                ._TablesAlreadyAddedGridListaArticoli = False
                'Inizializza variabile membro "_isProvByOrdineAutomatico"
                ._isProvByOrdineAutomatico = False
                '-----------------------------------------------------------
                'Inizializza variabile membro "_codeVoceCliente"
                ._codeVoceCliente = ""
                'Inizializza variabile membro "_rowCurrListaArticoli"
                ._rowCurrListaArticoli = -1
                'Inizializza variabile membro "_rowUltArtIns" riga aggiunta o modificata nella griglia "_gridUltimiArticoli"
                ._rowUltArtIns = -1
                'Inizializza variabile membro "_rowOrdini" riga corrente nella tabella ORDINI_DA_SALDARE
                ._rowOrdini = -1
                'Inizializza variabile membro "_codArticle"
                ._codArticle = ""
                'Inizializza variabile membro "_countRigheArticoliEliminati"
                ._countRigheArticoliEliminati = 0
                '-----------------------------------------------------------
                'Imposta le proprietà dei controlsmembro del form 
                .FormattazioneCampi()
            End With

            'Traduce i testi del form
            CaricaTesti()

            'Formattazione e caricamento griglia "_gridIntestazioni"
            ' up _gridIntestazioni, ref _TablesAlreadyAdded
            Call MODFormatGridIntestazioni("ORDINI_DA_SALDARE", _gridIntestazioni, _TablesAlreadyAdded)
            'Formattazione e caricamento griglia "_gridUltimiArticoli"
            ' up _gridUltimiArticoli, ref _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico
            Call MODFormatGridUltimiArticoli(_gridUltimiArticoli, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

            'Formattazione e caricamento griglia "_gridLista"
            'up _gridLista, ref _TablesAlreadyAddedGridListaArticoli
            Call MODFormatGridListaArticoli(_gridLista, _TablesAlreadyAddedGridListaArticoli)

        Catch ex As Exception

            ' The exception is not rethrown. The control is still built when a step fails, but
            ' every step after the failing one is skipped.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    '-------------------Procedure per la formattazione e la traduzione del form-----------------

    Private Sub CaricaTesti()

        ' One failing text lookup ends the whole With block, so every control after it keeps its
        ' designer text.
        Try


            With Me
                'Carica i testi del form
                .Text = _DG("08060001")

                'TestI dei controsl dentro ogni pannello 
                ._chkDaSaldare.Text = _DG("08060002")
                ._lblQtaDaSaldare.Text = _DG("08060003")
                'TESTO della group-box 'gbInfoDDT'
                ._gbInfoDDT.Text = _DG("08060004")
                ' testo della label "_lblDataDDT"
                ._lblDataDDT.Text = _DG("08060005")
                ' testo della label "_lblDataEvasione"
                ._lblDataEvasione.Text = _DG("08060006")
                '-----------------------------------------------------------------------------------
                'Carica i testi dei controlli sul form "GestioneOrdini"
                'Testo della Property Sheet Page 'Intestazione'
                ._pgIntestazione.Text = _DG("08060007")
                'Testo della Property Sheet Page 'Insert'
                ._pgInsert.Text = _DG("08060008")
                'Testo della Property Sheet Page 'Lista'
                ._pgLista.Text = _DG("08060009")
                'Testo della Property Sheet Page 'Totali'
                ._pgTotali.Text = _DG("08060010")

                ' Sheet Page Intestazione
                '---------------------------------------------------------------
                ' testo del group-box "_gbEmittente"
                ._gbEmittente.Text = _DG("08060011")
                ' testo del group-box "_gbInfoFornitori"
                ._gbInfoFornitori.Text = _DG("08060012")
                '---------------------------------------------------------------
                ' testo del group-box "_gbIntestazioneOrdini"
                ._gbIntestazioneOrdini.Text = _DG("08060013")
                ' testo della label "_lblAzienda"
                ._lblAzienda.Text = _DG("08060014")
                ' testo della label "_lblDeposito"
                ._lblDeposito.Text = _DG("08060015")
                ' testo della label "_lblTipoPagamento"
                ._lblTipologiaPagamento.Text = _DG("08060016")
                ' testo della label "_lblNumOrdPrec"
                ._lblNumOrdPrec.Text = _DG("08060017")
                ' testo della label "_lblDenominazione"
                ._lblDenominazione.Text = _DG("08060018")
                ' testo della label "_lblDataCreazione"
                ._lblDataCreazione.Text = _DG("08060019")
                ' testo della label "_lblNumOrdine"
                ._lblNumOrdine.Text = _DG("08060020")
                ' testo della label "_lblTotaletOrdine"
                ._lblIntertTotOrdine.Text = _DG("08060021")
                '.........................................................
                ' Testo del group-box dei dati riguardanti le giacenze e gli ultimi prezzi
                ._gbInfoArt.Text = _DG("08060022")
                ' Testo del group-box "_gbInserimentoArt" relativo all'inserimento dei dati dell'articolo
                ._gbInserimentoArt.Text = _DG("08060023")
                ' Testo del group-box "gbGiacenzeArt"
                ._gbGiacenzeArt.Text = _DG("08060024")
                ' Testo del group-box "_gbTotQtaArt"
                ._gbTotQtaArt.Text = _DG("08060025")
                '------------------------------------------------------------------------------------
                ' Testi delle label relative all'inserimento dei dati dell'articolo
                ._lblInsertOrdine.Text = _DG("08060026")
                ._lblAGIO.Text = _DG("08060027")
                ._chkInPromozione.Text = _DG("08060028")
                ._lblPreUniVendita.Text = _DG("08060029")
                ._lblCliente.Text = _DG("08060030")
                ._lblUdm.Text = _DG("08060031")
                ._lblQta.Text = _DG("08060032")
                ._lblPreTot.Text = _DG("08060033")
                ._lblPreUni.Text = _DG("08060034")
                ' Labels di ricerca
                ._lblCodiceBarre.Text = _DG("08060035")
                ._lblCodice.Text = _DG("08060036")
                ._lblDenArticolo.Text = _DG("08060037")
                ' testo della label "_lblGiacenze"
                ._lblGiacenze.Text = _DG("08060038")
                '-----------------------------------------------------------------------------------
                '_______________Labels Testate del Totale ordine Selezionato______________________
                ' Testi della label relative al 'TotImponibile' e il 'TotaleOrdine'
                ._lblListaTotOrdine.Text = _DG("08060039")
                ._lblListaOrdineSel.Text = _DG("08060040")
                ._lblTotaliTotOrdine.Text = _DG("08060041")
                ._lblTotaliOrdineSel.Text = _DG("08060042")
                '------------------------------------------------------------------------------------
                ' testo del group-box '_gbTotaliInfo'
                ._gbTotaliInfoOrdine.Text = _DG("08060043")
                ' testo della group-box "_gbTotaliStampe"
                ._gbTotaliStampe.Text = _DG("08060044")

                'testo della label "_lblTotaliLordo"
                ._lblTotaliLordo.Text = _DG("08060045")
                'testo della label "_lblTotaleePsente"
                ._lblTotaliTotaleEsente.Text = _DG("08060046")
                'testo della label "_lblTotaleQuattro"
                ._lblTotaliTotaleQuattro.Text = _DG("08060047")
                'testo della label "_lblTotaleDieci"
                ._lblTotaliTotaleDieci.Text = _DG("08060048")
                'testo della label "_lblTotaleVenti"
                ._lblTotaliTotaleVenti.Text = _DG("08060049")
                'testo della label "_lblIva"
                ._lblTotaliIva.Text = _DG("08060050")
                'testi della label "_lblIvaEsente; _lblIvaQuattro; _lblIvaDieci; _lblIvaVenti"
                ._lblTotaliIvaEsente.Text = _DG("08060051")
                ._lblTotaliIvaQuattro.Text = _DG("08060052")
                ._lblTotaliIvaDieci.Text = _DG("08060053")
                ._lblTotaliIvaVenti.Text = _DG("08060054")
                'testi della label "_lblImponibile"
                ._lblTotaliImponibile.Text = _DG("08060055")
                'testi della label "_lblImpEsente; _lblImpQuattro; _lblImpDieci; _lblImpVenti"
                ._lblTotaliImpEsente.Text = _DG("08060056")
                ._lblTotaliImpQuattro.Text = _DG("08060057")
                ._lblTotaliImpDieci.Text = _DG("08060058")
                ._lblTotaliImpVenti.Text = _DG("08060059")
                'testo della label 'lblTotaliNumArticoli'
                ._lblTotaliNumArticoli.Text = _DG("08060060")
                'testo della label 'lblTotaliPagamento'
                ._lblTotaliPagamento.Text = _DG("08060061")
                ' Textto del button "_bnStampaReport"
                ._bnStampaReport.Text = _DG("08060062")
                ' Text del button "_bnU88DataFax"
                ._bnU88DataFax.Text = _DG("08060063")
                ' Text del bottone "_bnStampaReportTabacchi"
                ._bnStampaReportTabacchi.Text = _DG("08060064")

                ' Label terza
                ._lblTotaliLordoPrzVen_saldare.Text = _DG("08060065")
                ' Testo del group-box "_gbTotaliDettaglio"
                ._gbTotaliDettaglio.Text = _DG("08060066")
                '---------------------------------------------------------------
                ' testo della label "_lblNumeroDDT"
                ._lblNumeroDDT.Text = _DG("08060067")
            End With

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub

#End Region

    ''' <summary>
    ''' This uses the same Clear(_txtQta, False) call that runs after an article or pack is loaded,
    ''' so an outside caller gets the same state of the quantity box.
    ''' </summary>
    Public Sub SetFocusOnTxtQta()

        Clear(_txtQta, False)

    End Sub

    Public ReadOnly Property InsertOrdineSelezionato() As ComboBox
        Get
            Return _cmbInsertOrdineSelezionato
        End Get
    End Property


    Public ReadOnly Property DenominazioneFornitoreOnCombo() As String
        Get
            ' Rows are picked by the combo's SelectedIndex, so the combo items must stay in the
            ' same order as the ORDINI_DA_SALDARE rows. It needs a selection: with none,
            ' SelectedIndex is -1 and Rows(-1) raises an exception, which this getter does not
            ' catch.
            Return _ds.Tables("ORDINI_DA_SALDARE").Rows(_cmbInsertOrdineSelezionato.SelectedIndex).Item("DENOMINAZIONEFORNITORE").ToString
        End Get
    End Property

    Public ReadOnly Property TabControl() As TabControl
        Get
            Return _tabDaSaldare
        End Get
    End Property

    ''' <summary>
    ''' With DropDownList, these combos accept only items from their lists and the user cannot type
    ''' free text.
    ''' </summary>
    Private Sub FormattazioneCampi()
        'Formatta i controlli del form
        _cmbUnita.DropDownStyle = ComboBoxStyle.DropDownList
        _cmbInsertOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList
        _cmbListaOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList
        ' Elenco ordini comboBox
        _cmbTotaliOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList
        '
        ' Totali Prezzi relativi all'ordine selezionato: 
        _txtPrzTot.ReadOnly = True
        ' A read-only TextBox gets a grey background by default. Setting it to white with black
        ' text keeps the computed totals looking like normal fields.
        _txtPrzTot.BackColor = Color.White
        _txtPrzTot.ForeColor = Color.Black
        ' _txtAgio and _txtPrzVendita are made read-only but keep the default read-only look,
        ' because they only show values taken from the selected item.
        _txtAgio.ReadOnly = True
        _txtPrzVendita.ReadOnly = True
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

        ' /----------------\
        ' |IMPONIBILI E IVE|
        ' \----------------/

        '-----quattro
        _txtTotaleQuattro.ReadOnly = True
        _txtTotaleQuattro.BackColor = Color.White
        _txtTotaleQuattro.ForeColor = Color.Black

        '----venti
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

        '-----quattro
        _txtIvaQuattro.ReadOnly = True
        _txtIvaQuattro.BackColor = Color.White
        _txtIvaQuattro.ForeColor = Color.Black

        '----venti
        _txtIvaVenti.ReadOnly = True
        _txtIvaVenti.BackColor = Color.White
        _txtIvaVenti.ForeColor = Color.Black

        ' Amounts are right-aligned so the digits line up, while the article total is centred.
        _txtTotArticolo.TextAlign = HorizontalAlignment.Center
        _txtInsertTotOrdine.TextAlign = HorizontalAlignment.Right
        _txtPrzAcq.TextAlign = HorizontalAlignment.Right
        _txtPrzTot.TextAlign = HorizontalAlignment.Right
        ' These totals are only ever written by code, so the user cannot edit them.
        _txtTotArticolo.ReadOnly = True
        _txtInsertTotOrdine.ReadOnly = True

        _txtUdmRiordino.ReadOnly = True
        _txtGiacInUdmRiord.ReadOnly = True
        _txtGiacPezziSingoli.ReadOnly = True
        _txtGiacConfezioni.ReadOnly = True

        'Nasconde le listbox
        _lstClienti.Visible = False
        ' The lookup lists start hidden.
        _lstCodiceArtForn.Visible = False
        _lstDenominazioneArticolo.Visible = False


        'Set Colore etichetta txt  totale ordine su text box nel tab totali
        _txtInsertTotOrdine.ForeColor = Color.Red

        ' txtTotaliTotOrdine: assegna Text box read only to true
        ' e allinea il testo contenuto a destra; 
        _txtTotaliTotOrdine.ReadOnly = True
        ' This box was already made read-only above. Here it also gets its right alignment.
        _txtTotaliTotOrdine.TextAlign = HorizontalAlignment.Right

        ' gestione ordini da saldare
        ' General: quantità da saldare su ordine singolo
        _txtQtaDaSaldare.ReadOnly = True
        ' The quantity still to settle is shown read-only, styled like the other totals.
        _txtQtaDaSaldare.BackColor = Color.White
        _txtQtaDaSaldare.ForeColor = Color.Black

    End Sub


    ''' <summary>
    ''' This resets fewer fields than the constructor. _isProvByListaArticoli,
    ''' _isProvByOrdineAutomatico and _countRigheArticoliEliminati keep their values, and neither
    ''' the grids nor the texts are set up again.
    ''' </summary>
    Public Sub InizializzaVariabiliMembro()

        Try

            ' Reset empties the same DataSet instance instead of replacing it, so any code that
            ' holds _ds sees the empty tables. The three TablesAlreadyAdded flags go back to False
            ' because the tables they refer to are gone.
            With Me
                ' Azzera le tabelle del dataset utilizzato nella gestione degli ordini
                ._ds.Reset()
                'Inizializza variabile membro "TablesAlreadyAdded"
                ._TablesAlreadyAdded = False
                'Inizializza variabile membro "_TablesAlreadyAddedGridUltimiArticoli"
                ._TablesAlreadyAddedGridUltimiArticoli = False
                'Inizializza variabile membro "_TablesAlreadyAddedGridListaArticoli"
                ._TablesAlreadyAddedGridListaArticoli = False

                'Inizializza variabile membro "_codeVoceCliente"
                ._codeVoceCliente = ""
                'Inizializza variabile membro "_rowCurrListaArticoli"
                ._rowCurrListaArticoli = -1
                'Inizializza variabile membro "_rowUltArtIns" riga aggiunta o modificata nella griglia "_gridUltimiArticoli"
                ._rowUltArtIns = -1
                'Inizializza variabile membro "_rowOrdini" riga corrente nella tabella ORDINI_DA_SALDARE
                ._rowOrdini = -1
                'Inizializza variabile membro "_codArticle"
                ._codArticle = ""
            End With

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#Region " Proprietà: get fornitore set fornitore"


    Public ReadOnly Property SelectedIndexOnTabControl() As Short
        Get
            Return _selectedIndexOnTabControl
        End Get

    End Property

    ''' <summary>
    ''' This setter has no Try, so any exception reaches the caller. The control must sit in a
    ''' parent that holds a Button keyed by BOTTONE_ANNULLA. If the key is missing, the lookup gives
    ''' Nothing and setting .Text raises.
    ''' </summary>
    Public WriteOnly Property Fornitore() As String

        Set(ByVal Value As String)

            WriteTextValue(_txtDenFornitore, Value)

            ' Once a supplier is set, the parent's Cancel button takes the text for key 08060501.
            CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060501")

            ' Svuota il combo box dei tipi di pagamento della property-sheet 'Intestazione'
            Clear(_cmbPagamenti, False)

        End Set

    End Property

#Region "Assegnamento dei dati dell'articolo selezionati negli appositi campi della property sheet 'pgInsert'"


    ''' <summary>
    ''' If Value.Codice is Nothing, this counts as a deselection: only _codArticle is cleared and
    ''' the quantity box is reset, while the other insert fields keep their previous values.
    ''' </summary>
    Public WriteOnly Property Articolo() As Values.Article
        Set(ByVal Value As Values.Article)

            Try

                Dim totArticolo As Double
                Dim totGiacInUdmRiordino As Double

                ' On a selection, this also needs the parent to hold the BOTTONE_INSERISCI,
                ' BOTTONE_CANCELLA and BOTTONE_ANNULLA buttons. Unlike Fornitore, a missing one is
                ' caught and reported here.
                If Not (IsNothing(Value.Codice)) Then


                    ' Se l'articolo è stato selezionato, viene:

                    ' recuperato il codice dell'articolo selezionato
                    ' in modo da poter 
                    _codArticle = Value.Codice

                    ' la denominazione dell'articolo selezionato
                    ' nella rispettiva textbox all'interno del 1° tab
                    '1° tab
                    WriteTextValue(_txtDenArticolo, Value.Denominazione)
                    ' il codice articolo fornitore 
                    WriteTextValue(_txtCodArtForn, Value.CodeArtFornitore)
                    WriteTextValue(_txtPrzVendita, Value.PrezzoVendita)
                    WriteTextValue(_txtPrzAcq, Value.PrezzoAcquisto)
                    'gestione dell'agio
                    WriteTextValue(_txtAgio, Value.Agio)


                    ' Modifica del 03-03-2001: assegnamento del prezzo di vendita nei campi corrispondenti: 
                    ' Quello dell'Insert 
                    WriteTextValue(_txtPrzVendita, Value.PrezzoVendita)
                    ' UnitiesInRiordino
                    WriteTextValue(_txtUdmRiordino, Value.UnitiesInRiordino)
                    'AZZERA IL TOTALE DEL PEZZO PER NON FAR VEDERE IL VALORE PRECEDENTE
                    WriteTextValue(_txtTotArticolo, "0")
                    'nella quida combo di unitiesInRiordino
                    _cmbUnita.Text = Value.UnitiesInRiordino

                    ' The total computed below reads ORDINI_DA_SALDARE at _rowOrdini, so an order
                    ' row must be selected before an article is assigned. At its starting value of
                    ' -1 the lookup raises, the Catch below reports it, and the fields written
                    ' after that point keep their old values.
                    _chkInPromozione.Checked = Value.InPromozione
                    'Calcola e visualizza il totale dell'articolo
                    totArticolo = CalculateTotArticolo(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini).Item("CODORDINE").ToString, Value.CodeArtFornitore, Value.Denominazione, _ds)
                    WriteTextValue(_txtTotArticolo, totArticolo)

                    ' Credo sia necessario calcolare la giacenza totale per UdmRiordino
                    totGiacInUdmRiordino = CalculateGiagenzaInUdmRiordino(Value.Codice).ToString

                    WriteTextValue(_txtGiacInUdmRiord, totGiacInUdmRiordino)

                    ' e a sua volta il totle degli articoli in confezioni
                    Dim giac As Double = GetGiacenzaArticolo(_codArticle)
                    ' Loose pieces and pieces held in packs are read separately and shown in two
                    ' boxes, so neither figure includes the other.
                    Dim totArtInPacks As Double = GetTotaleArticoliInConfezioni(_codArticle)

                    WriteTextValue(_txtGiacConfezioni, totArtInPacks)
                    WriteTextValue(_txtGiacPezziSingoli, giac)

                    ' NB: pulisce se stesso alla selezione dell'articolo
                    ' vedi al top del loop
                    WriteTextValue(_txtQta, "")
                    'Focalizzazione  e selezione  del contenuto di _txtQta
                    Clear(_txtQta, False)

                    ' Aggiornato il testo del button "btnIns"
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060502")
                    ' Disabilita il testo del button btnDel"
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False

                    ' Aggiornato il testo del button "btnAnnulla"
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060503")
                Else

                    ' Alimenta l'apposita variabile di stanza 
                    ' con il valore null
                    _codArticle = ""

                End If

                ' Pulisce la textbox inerente la quantità 
                Clear(_txtQta, False)

            Catch ex As Exception

                ' The exception is reported and not rethrown, so the caller cannot tell that the
                ' article was only partly loaded.
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Set
    End Property

    ''' <summary>
    ''' This mirrors Articolo, using the pack's fields. Only the button texts differ (keys
    ''' 08060504/08060505 instead of 08060502/08060503), so the Insert and Cancel buttons show
    ''' whether a pack or an article is loaded. It needs the same selected _rowOrdini.
    ''' </summary>
    Public WriteOnly Property Confezione() As Values.Confezione
        Set(ByVal value As Values.Confezione)

            Try

                Dim totArticolo As Double
                Dim TotArtInPacks As Double
                Dim totGiacInUdmRiordino As Double
                Dim Giac As Double

                If Not (IsNothing(value.Codice)) Then


                    ' Se la confezione è stata selezionata, viene:

                    ' recuperato il codice della confezione selezionato
                    ' in modo da poter 
                    _codArticle = value.Codice

                    ' la denominazione della confezione selezionato
                    ' nella rispettiva textbox all'interno del 1° tab
                    '1° tab
                    WriteTextValue(_txtDenArticolo, value.Denominazione)
                    ' il codice articolo fornitore 
                    WriteTextValue(_txtCodArtForn, value.CodiceArtFornitore)
                    WriteTextValue(_txtPrzVendita, value.PrezzoVen)
                    WriteTextValue(_txtPrzAcq, value.Prezzoacq)
                    'gestione dell'agio
                    WriteTextValue(_txtAgio, value.Agio)

                    ' UnitiesInRiordino
                    WriteTextValue(_txtUdmRiordino, value.UdmRiordino)
                    ' The total is zeroed before it is computed, so if CalculateTotArticolo fails,
                    ' the field shows 0 and not the total of the item picked before.
                    WriteTextValue(_txtTotArticolo, "0")
                    _cmbUnita.Text = value.UdmRiordino

                    ' The pack total below also reads ORDINI_DA_SALDARE at _rowOrdini. With no
                    ' order selected, it fails into the Catch and the stock fields are not
                    ' refreshed.
                    _chkInPromozione.Checked = value.InPromozione
                    'Calcola il totale dell'articolo 
                    totArticolo = CalculateTotArticolo(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini).Item("CODORDINE").ToString, value.CodiceArtFornitore, value.Denominazione, _ds)
                    ' e lo visualizza affiancato al campo "_txtTotArticolo"
                    WriteTextValue(_txtTotArticolo, totArticolo.ToString)

                    ' Credo sia necessario calcolare la giacenza totale per UdmRiordino
                    totGiacInUdmRiordino = CalculateGiagenzaInUdmRiordino(value.Codice).ToString

                    WriteTextValue(_txtGiacInUdmRiord, totGiacInUdmRiordino)

                    ' e a sua volta il totle degli articoli in confezioni
                    Giac = GetGiacenzaArticolo(_codArticle)
                    TotArtInPacks = GetTotaleArticoliInConfezioni(_codArticle)

                    WriteTextValue(_txtGiacConfezioni, TotArtInPacks)
                    WriteTextValue(_txtGiacPezziSingoli, Giac)

                    ' NB: pulisce se stesso alla selezione dell'articolo
                    ' vedi al top del loop
                    WriteTextValue(_txtQta, "")
                    'Focalizzazione  e selezione  del contenuto di _txtQta
                    Clear(_txtQta, False)

                    ' Aggiornato il testo del button "btnIns"
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060504")
                    ' Disabilita il testo del button btnDel"
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False

                    ' Aggiornato il testo del button "btnAnnulla"
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060505")
                Else

                    ' Alimenta l'apposita variabile di stanza 
                    ' con il valore null
                    _codArticle = ""

                End If

                ' Pulisce la textbox inerente la quantità 
                Clear(_txtQta, False)

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Set
    End Property

#End Region


#End Region

#Region " Procedures relative al cambiamento del focus da parte dell'utente dentro la txtDenFornitore (VERIFY OK)"

    ''' <summary>
    ''' This runs on every change to the supplier text, including each keystroke. Each run looks up
    ''' the previous order number and the payment type again.
    ''' </summary>
    Private Sub _txtDenFornitore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenFornitore.TextChanged

        ' implementazione 12-12-2000: possibilità di impostare
        ' il numero dell'ordine precedente nel tab "Intestazione"
        Dim tipoPagamento As String
        ' This comes from a lookup. The next order number is this value plus one.
        Dim compOrdPrec As Integer

        ' The proposed order number is the previous one plus one. For example, a previous order 41
        ' gives 42 in _txtNOrd.
        Try

            ' implementazione 12-12-2000: possibilità di impostare
            ' il numero dell'ordine precedente nel tab "Intestazione"
            ' ottiene dalla tabella "ORDINI_DA_SALDARE"
            ' l'ultimo numero di ordine per il fornitore selezionato
            compOrdPrec = FindNumeroOrdinePrecedente(_txtDenFornitore.Text)

            'Assegna il numero d'ordine precedente all'apposita txtbox del form
            WriteTextValue(_txtNOrdPrec, compOrdPrec)
            ' incrementa del numero d'ordine precedente di una unità in modo tale da avere
            ' il numero dell'ordine attuale
            WriteTextValue(_txtNOrd, compOrdPrec + 1)

            'implementazione 12-12-2000: inserimento del caricamento 
            ' da db del tipo di pagamento abbinato al fornitore
            ' selezionato all'interno del textbox txtFornitore
            tipoPagamento = FindTipoPagamentoByFornitore(_txtDenFornitore.Text)
            ' The payment type text is set before the combo list is loaded. Keep this order when
            ' changing the loading code.
            _cmbPagamenti.Text = tipoPagamento

            ' caricamento combo pagamento
            LoadComboPagamenti(_cmbPagamenti, _ds)


        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region

End Class
