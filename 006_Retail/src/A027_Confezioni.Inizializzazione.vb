' Sets up an MDI-capable Windows form that shows one "confezione" record for an article, with its
' controls grouped into general data, discounts and surcharges, prices, barcode and stock. The
' constructor fixes size, font and position, builds the rescaling helper, loads captions through
' _DG, resets the TextChanged wiring, enables buttons by Modality and finally calls
' SOSTITUTO_EVENTO_LOAD. That method stands in for the Load event and fetches or starts the record
' according to _modConfezioni and _codeConfezione. _bnAnnulla_Click reuses the same loader to
' restart editing, and button captions double as state that the Closing handler tests. Every
' method here catches its own exceptions and reports them through MSG_ERR, so none propagate to
' callers.
Imports ElriTor
Imports ElriTor.GestioneMemoria
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION

Partial Public Class A027_Confezioni
    Inherits Form

    '*****************************************************
    '   CLASSE FORM ANAGRAFICA CONFEZIONI ACQUISTO ARTICOLO
    '*****************************************************

    ''' <summary>
    ''' Nuova Instance
    ''' </summary>
    ''' <param name="contenitoreMDI"></param>
    ''' <param name="offsetMDIX"></param>
    ''' <param name="offsetMDIY"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal use As Modality, ByVal modeConfezioni As ModalityConfezioni, ByVal codeIdTemporaneo As Integer, ByVal codeConfezione As String, ByVal STRUTTURA_ARTICOLO As ArticoloInFormConfezione)
        ' chiamante, contenitoreMDI and the offsets are only stored here. use decides which
        ' buttons start enabled, modeConfezioni together with codeConfezione decides how
        ' SOSTITUTO_EVENTO_LOAD finds the record, and codeIdTemporaneo is kept only in TEMPORANEA
        ' mode. STRUTTURA_ARTICOLO is assigned to Articolo before the loader runs.
        MyBase.New()

        ' Everything below sits in one Try, so an exception at any step is shown by MSG_ERR and
        ' all later steps are skipped. The caller still receives a constructed form, but it is
        ' only partly initialised.
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            '**************************
            '*** INIZIO PERSONALIZZAZIONI
            '**************************

            '<<<<<<<<======== *** inserire qui eventuali modifiche al metodo New ("life cycle") ***
            _contenitoreMDI = contenitoreMDI ' dichiara il contenitore comune dei form di tipo MDI
            ' Both offsets are added to _VG_SCALING_titoloHeightFTW and _VG_SCALING_bordoWidthFTW
            ' when the rescaling helper is built below, so they must be final before that call.
            _offsetMDIX = offsetMDIX ' spostamento asse X della finestra MDI interna dovuta all'utilizzo di menù e altre barre
            _offsetMDIY = offsetMDIY ' spostamento asse Y della finestra MDI interna dovuta all'utilizzo di menù e altre barre
            _chiamante = chiamante  'riferimento a chi ha chiamato la form corrente

            '<<<<<<<<======== VISIBILI SOLO QUI, il resto scorrendo nella regione "#Region Scaling FORM" a fondo pagina
            Me.Width = 630 '<<<<<<<<======== (LARGHEZZA PIXEL) <<<<<<<<--------imposta qui la LARGHEZZA di questa FORM
            ' Keep 630 by 375 in step with the 630D and 375D passed to
            ' GestioneRidimensionamentoForm, which receives the design size separately from the
            ' live Width and Height.
            Me.Height = 375 '<<<<<<<<======== (ALTEZZA  PIXEL) <<<<<<<<--------imposta qui l'ALTEZZA di questa FORM
            '<<<<<<<<======== VISIBILI SOLO QUI, il resto scorrendo nella regione "#Region Scaling FORM" a fondo pagina
            Me.Font = New Font(Me.Font.FontFamily, Convert.ToSingle(8.25D), Me.Font.Style)

            ' Once the form becomes an MDI child just below, this Location is measured inside the
            ' parent's client area rather than on the screen.
            Me.Location = New Point(197, 181) ' <<<<<<<<======== (POSIZIONE PIXEL) <<<<<<<<--------imposta qui la POSIZIONE SULLO SCHERMO di questa FORM

            'imposta nel costruttore se la form figlio è di un oggetto MDI
            If Not (IsNothing(_contenitoreMDI)) Then
                ' With a container the form becomes its MDI child and the caller's offsets are
                ' kept.
                Me.MdiParent = _contenitoreMDI
            Else
                ' Without a container the offsets are zeroed, so the scaling helper gets the bare
                ' title height and border width, e.g. title height plus 0 instead of plus whatever
                ' offsetMDIY the caller passed.
                _offsetMDIX = 0D
                _offsetMDIY = 0D
            End If
            '**************************
            '*** FINE PERSONALIZZAZIONI
            '**************************

            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024D, 768D, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 630D, 375D) '*** PASSAGGIO RIFERIMENTO FORM DEL FONT DI DEFAULT

            ' carica i testi e le immagini della form
            CaricaImmagini()
            ' CaricaTesti must run after InitializeComponent because it writes into designer
            ' controls. It must also run before the Select Case below, whose UPDINS branch
            ' overrides the insert button caption it sets.
            CaricaTesti()

            ' carica resoconto esplicativo errore generico su bottone e menu (help mode)
            If _VG_errMode = Values.ErrorMode.DEBUG Then
                ' errore utente (help mode)
            End If

            ' *** CARICAMENTO PERSONALIZZAZIONI FORM - primo giro ***
            _ds = New DataSet

            ' SOSTITUTO_EVENTO_LOAD reads _codeConfezione to choose between lookup and creation;
            ' in TEMPORANEA mode an empty string means a new record.
            _codeConfezione = codeConfezione
            ' _codAzienda starts as the application's current company; _bnAnnulla_Click resets it
            ' to the same value after a restart.
            _codAzienda = AppParameters.Azienda

            '*******************************************
            ' *** dichiarazione delle proprietà dei controlli della FORM
            '*******************************************
            RemoveEventTextBoxExcept(Nothing)
            ' Every handler is detached first, with sender Nothing, so the following
            ' AddEventTextBoxExcept call cannot leave a handler subscribed twice. RemoveHandler on
            ' a handler that is not attached does nothing.
            AddEventTextBoxExcept(Nothing)

            ' caricamento iniziale della modalità - rispetto alla casistica di pulsanti abilitati
            _modOperate = use
            ' modalità iniziale - rispetto alla casistica di pulsanti abilitati

            Select Case _modOperate
                ' Each case only enables buttons and never disables them. Any button not named
                ' keeps the Enabled state set in the designer, and a Modality value outside these
                ' five leaves every button untouched.
                Case Modality.ZERO '"0 - non impostata"
                    _bnInserisce.Enabled = True
                Case Modality.UPD   '"1 - aggiornamento"
                    _bnElimina.Enabled = True
                Case Modality.UPDINS    '"2 - inserimento/aggiornamento"
                    ' UPDINS also gives the insert button a different caption, replacing the one
                    ' CaricaTesti set from key 00170024.
                    _bnInserisce.Text = _DG("00170501")
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                Case Modality.DETAIL    '"3 - visualizzazione elenco"
                    _bnRicerca.Enabled = True
                Case Modality.GHOST '"4 - senza filtri"
                    ' GHOST enables all three buttons that the other cases enable separately.
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                    _bnRicerca.Enabled = True
            End Select

            ' caricamento iniziale della modalità - rispetto alla casistica di pulsanti abilitati
            _modConfezioni = modeConfezioni
            ' caricamento chiave iniziale temporanea
            If _modConfezioni = ModalityConfezioni.TEMPORANEA Then
                ' Only TEMPORANEA stores the incoming code as _previousCode along with the
                ' temporary id; in other modes both fields keep their default values.
                _previousCode = codeConfezione
                _codeIdTemporaneo = codeIdTemporaneo
            End If

            'gestione struttura ricevente
            '**********************************
            Articolo = STRUTTURA_ARTICOLO

            'RECALL FORM ROUTINE SCATENATE AL CARICAMENTO FORM IN MODALITA SOSTITUTO - NO LOAD NATIVO
            SOSTITUTO_EVENTO_LOAD()

        Catch ex As Exception

            ' Failures are displayed rather than thrown, so construction always returns a form
            ' object, even when it stopped halfway.
            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try
    End Sub

#Region "Metodi"


    ''' <summary>
    ''' Caricamento iniziale delle immagini (non in uso)
    ''' </summary>
    ''' <remarks>
    ''' crea nella form innanzitutto un imageList "imgList", vi carica le icone e poi associa le proprietà ImageList, ImageIndex ai relativi pulsanti
    ''' </remarks>
    Private Sub CaricaImmagini()

        Try

            ' The With block is empty, so this call changes no control.
            With Me

            End With

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' carica i testi internazionalizzati in centro memoria
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try

            With Me

                ' Every caption comes from _DG by a fixed key, numbered 00170001 to 00170032 in
                ' control order, and three leading spaces pad the window title. Changing a key
                ' here changes the text shown, not the control it is written to.
                .Text = "   " + _DG("00170001")

                ._gbGenerale.Text = _DG("00170002")
                ._lblCodConfezioneFornitore.Text = _DG("00170003")
                ._lblConfezione.Text = _DG("00170004")
                ._lblDa.Text = _DG("00170005")
                ._lblQtaInConfezione.Text = _DG("00170006")
                ._chkConfDefault.Text = _DG("00170007")

                ._gbGestScontistica.Text = _DG("00170008")
                ._lblScontoAcquisto.Text = _DG("00170009")
                ._lblMaggAcquisto.Text = _DG("00170010")
                ._lblAliqScontoAcquisto.Text = _DG("00170011")
                ._lblAliqMaggAcquisto.Text = _DG("00170012")
                ._lblScontoVendita.Text = _DG("00170013")
                ._lblMaggVendita.Text = _DG("00170014")
                ._lblAliqScontoVendita.Text = _DG("00170015")
                ._lblAliqMaggVendita.Text = _DG("00170016")

                ._gbPrezzi.Text = _DG("00170017")
                ._lblValScontoMaggAcquisto.Text = _DG("00170018")
                ._lblEuroAcquisto.Text = _DG("00170019")
                ._lblPrezzoAcquisto.Text = _DG("00170020")
                ._lblValScontoMaggVendita.Text = _DG("00170021")
                ._lblEuroVendita.Text = _DG("00170022")
                ._lblPrezzoVendita.Text = _DG("00170023")

                ._bnInserisce.Text = _DG("00170024")
                ._bnElimina.Text = _DG("00170025")
                ._bnRicerca.Text = _DG("00170026")
                ._bnAnnulla.Text = _DG("00170027")

                ._lblFornitore.Text = _DG("00170028")
                ._bnFornitore.Text = _DG("00170029")

                ._gbCodiceBarre.Text = _DG("00170030")
                ._gbGiacenza.Text = _DG("00170031")

                ._bnArtFornitore.Text = _DG("00170032")

            End With

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try
    End Sub

#End Region


#Region "Eventi Form"

    ''' <summary>
    ''' chiusura ricevuta (se presente)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' visualizza messaggio di domanda di chiusura senza effettuare l'eventuale operazione attualmente in corso

        Try

            ' The insert button's caption acts as a state flag: the prompt appears only when it
            ' equals _DG("00170548") and at least one field holds text. And is used rather than
            ' AndAlso, so CheckSomeTextIsNotEmpty runs even when the caption does not match.
            If _bnInserisce.Text = _DG("00170548") And CheckSomeTextIsNotEmpty() Then
                ' Answering no sets e.Cancel and keeps the form open; answering yes lets the close
                ' go on.
                If MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) = False Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception

            ' An error while testing or asking leaves e.Cancel unchanged, so the form still
            ' closes.
            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' gestione eventuali compiti in chiusura del programma
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            ' The rescaling helper is disposed and released only here, once the form has closed,
            ' so nothing may use it after FormClosed.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' chiamata per la gestione del clear hm
            If Not Clean_GC() Then
                ' A False return from Clean_GC is turned into an exception so it reaches the same
                ' MSG_ERR report as other close-time failures.
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception

            ' If Dispose throws, Clean_GC is skipped and the error is only displayed.
            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' svuota tutti controlli espressi nella lista
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            'il teso del bottone deve essere
            'Cancella
            'Annulla operazione
            'Torna a dettaglio confezioni temporanee
            'Torna a dettaglio confezioni

            If CheckSomeTextIsNotEmpty() Then
                'annullamento inserimento
                If MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    ' A confirmed cancel with data present restarts the form instead of closing
                    ' it. From CONFEZIONI_ACQUISTO the mode switches to TEMPORANEA and the code is
                    ' emptied, so SOSTITUTO_EVENTO_LOAD takes its new-record branch. That branch
                    ' resets the fields and writes a fresh code built from
                    ' _artSingolo.CodArtFornitore into _txtCodConfFornitore.
                    If _modConfezioni = ModalityConfezioni.CONFEZIONI_ACQUISTO Then

                        _modConfezioni = ModalityConfezioni.TEMPORANEA 'switch
                        _codeConfezione = ""
                        ' The reload runs before _codAzienda is reset a few lines below, so during
                        ' reloading it still holds the previous company value.
                        SOSTITUTO_EVENTO_LOAD() '***

                        ' Both buttons get new captions; _bnInserisce's caption is also what
                        ' Me_Closing compares when deciding whether to warn.
                        _bnAnnulla.Text = _DG("00170530")
                        _bnInserisce.Text = _DG("00170531")
                        _codAzienda = AppParameters.Azienda 'azienda di default

                    ElseIf _modConfezioni = ModalityConfezioni.TEMPORANEA Then

                        ' An already temporary record only has its code cleared, which again sends
                        ' the loader to the new-record branch.
                        _codeConfezione = ""
                        SOSTITUTO_EVENTO_LOAD() '***

                        _bnAnnulla.Text = _DG("00170532")
                        _bnInserisce.Text = _DG("00170533")
                        _codAzienda = AppParameters.Azienda 'azienda di default

                    End If
                Else
                    ' Declining keeps every field as it is and only changes this button's caption.
                    _bnAnnulla.Text = _DG("00170534")
                End If
            Else
                'back confezione acquisto
                _isProvenienzaEsterna = True
                ' With every field empty there is nothing to lose, so the form closes at once. The
                ' flag is set before Close, and Me_Closing then finds CheckSomeTextIsNotEmpty
                ' false and does not prompt.
                Me.Close()
            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try
    End Sub

#End Region


#Region "Sostituto LOAD"


    ''' <summary>
    ''' SOSTITUTO EVENTO LOAD
    ''' </summary>
    ''' <remarks>
    ''' in questo metodo verranno consentiti accessi a pulsanti, popolamento combo, settaggio proprietà iniziali, effettuabili solo passato l'evento load della form
    ''' questo metodo deve essere richiamato NECESSARIAMENTE a fondo del costrutture della form
    ''' </remarks>
    '*** *** ***
    Private Sub SOSTITUTO_EVENTO_LOAD()

        Try

            '*******************************************
            ' *** dichiarazione delle proprietà dei controlli della FORM
            '*******************************************
            _txtConfezione.Text = _artSingolo.Denominazione
            ' Stock and quantity start as "0" and the barcode empty on every call, including
            ' restarts from _bnAnnulla_Click, so values typed earlier are discarded.
            _txtGiacenza.Text = "0"
            _txtQtaInConfezione.Text = "0"
            _txtCodiceABarre.Text = ""
            ' The description and the two ValScontoMagg boxes become read-only, so the user cannot
            ' type in them, though code can still set their Text.
            _txtConfezione.ReadOnly = True
            _txtValScontoMaggAcquisto.ReadOnly = True
            _txtValScontoMaggVendita.ReadOnly = True


            ' PRIMO GIRO-RICERCA CONFEZIONE ACQUISTO RICERCATA/SELEZIONATA
            If _modConfezioni = ModalityConfezioni.CONFEZIONI_ACQUISTO Then

                ' CONFEZIONI_ACQUISTO always looks up by _codeConfezione, even when it is empty;
                ' only TEMPORANEA tells an empty code from a filled one. For example, TEMPORANEA
                ' with code "" skips both lookups and only fills _txtCodConfFornitore, while any
                ' other mode leaves just the defaults above.
                Confezione = GetConfezioneByCode(_codeConfezione)


            ElseIf _modConfezioni = ModalityConfezioni.TEMPORANEA And Not (_codeConfezione.Equals("")) Then

                ' RICERCA CONFEZIONE TEMPRANEA
                Confezione = GetConfezioneTemporaneaByCode(_codeConfezione)

            ElseIf _modConfezioni = ModalityConfezioni.TEMPORANEA And _codeConfezione.Equals("") Then
                ' NUOVA CONFEZIONE TEMPRANEA DA CREARE


                WriteTextValue(_txtCodConfFornitore, CreateCodConfFornitore(_artSingolo.CodArtFornitore))


            End If

        Catch ex As Exception

            ' A failed lookup is displayed, but the defaults already written above stay in the
            ' fields.
            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' gestione rimozione momentanea o permanente degli eventi textBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveEventTextBoxExcept(Optional ByVal sender As Object = Nothing)

        ' Detaches TextChanged handlers from the ten discount, surcharge and price boxes, plus
        ' _txtQtaInConfezione when sender is Nothing. While a box is detached, setting its Text
        ' runs none of these handlers, so code can rewrite several fields at once without each
        ' write triggering the others.
        Try

            ' Nothing is the full reset the constructor uses: eleven handlers come off, including
            ' the quantity one.
            If IsNothing(sender) Then

                RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                RemoveHandler _txtQtaInConfezione.TextChanged, AddressOf _txtQtaInConfezione_TextChanged

            ElseIf Not (IsNothing(sender)) Then

                ' With a sender, the box passed as sender keeps its handler and the other nine
                ' lose theirs, while _txtQtaInConfezione is not touched. For example, sender
                ' _txtPrezzoAcquisto detaches the eight ScontiMaggiorazioni boxes and
                ' _txtPrezzoVendita but leaves its own Prezzo_TextChanged attached. A sender that
                ' is not a TextBox makes CType throw, and the Catch reports it.
                Select Case CType(sender, TextBox).Name
                    ' Cases match the control's Name string, so renaming a box in the designer
                    ' without updating this literal sends it to Case Else, which also detaches the
                    ' sender's own handler.
                    Case "_txtScontoAcquisto"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtAliqScontoAcquisto"
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtMaggAcquisto"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtAliqMaggAcquisto"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtScontoVendita"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtAliqScontoVendita"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtMaggVendita"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    Case "_txtAliqMaggVendita"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    ' Price boxes carry Prezzo_TextChanged rather than
                    ' ScontiMaggiorazioni_TextChanged, so the handler left attached here is of
                    ' that kind, but the keep-only-the-sender rule is the same.
                    Case "_txtPrezzoAcquisto"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    Case "_txtPrezzoVendita"
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    ' Any other name, _txtQtaInConfezione included, detaches all ten price and
                    ' discount handlers and keeps the quantity handler.
                    Case Else
                        RemoveHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                        RemoveHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                        RemoveHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                        RemoveHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                End Select

            End If

        Catch ex As Exception

            ' An exception part way through the removals leaves earlier handlers detached and
            ' later ones attached.
            MSG_ERR(TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)

        End Try

    End Sub

#End Region


End Class
