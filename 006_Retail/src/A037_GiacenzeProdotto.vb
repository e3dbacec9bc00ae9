' Shows and edits the stock and prices of one product, which is either a single article or a
' package. Assigning CodiceProdotto drives the form: it reads the product data and several stock
' figures through stored procedures, fills the labels, and fills the linked-items list unless the
' call came from that list. Clicking the stock, loose-stock or price labels opens a modal numeric
' keypad; its events fill a buffer, and an accepted value changes only the in-memory field.
' Confirm saves the stock either as a dated adjustment or as a plain update with prices, pushes
' the new values into the calling form and closes. Most database helpers share the _conn field:
' each one opens it per call and hands it to CheckConnection or DestroyConnection in Finally.
Option Explicit On
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneMatematica
Imports ElriTor.GestioneClipBoard

''' <summary>
''' The form's state is kept in private fields grouped below. The database helpers, the keypad
''' handlers and Confirm read and write these fields, not the labels, so a label and its field must
''' be updated together.
''' </summary>
Public Class A037_GiacenzeProdotto


#Region "SCALING FORM"
    '*********************************************************************************************
    ' Variabili utilizzate x gestire la dimensione del form in base alle dimensioni dello schermo
    '*********************************************************************************************
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#End Region
    '*******************
    'COSTANTI
    '******************
    Const NOMEFORM As String = "A037_GiacenzeProdotto"
    ''' <summary>
    ''' Prefix joined with a four-digit suffix to build the message keys passed to _DG. For example,
    ''' MSGPREFX &amp; "0006" is the key used for the confirm button caption.
    ''' </summary>
    Const MSGPREFX As String = "0059"

    '*******************
    'VARIABILI INTERNE
    '******************
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Form that opened this one. UpdateSituazioneArticoli casts it to A020_SituazioneArticoli, so
    ''' if the caller is any other type, the cast fails after a save and the error is shown.
    ''' </summary>
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' This value and the next are added to the title height and border width given to the
    ''' rescaler. The constructor sets both to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' When True, the form works in dated-adjustment mode. Price and loose-stock edits are ignored,
    ''' the reorder button is disabled, and Confirm calls UpdateGiacenzaWithDate instead of
    ''' SetGiacenzaWithoutDate.
    ''' </summary>
    Private _rettInData As Boolean = False
    ''' <summary>
    ''' Date and time of the dated adjustment. Its day, month, year, hour and minute are sent as
    ''' separate procedure parameters.
    ''' </summary>
    Private _dataRettifica As Date

    '******************************
    'VARIABILI PER IL DATABINDING
    '******************************
    Private _codiceProdotto As String = ""
    ''' <summary>
    ''' True when the code's two-character prefix differs from the single-article prefix. It decides
    ''' between package and article lookups, which stock is editable, and which unit captions are
    ''' shown.
    ''' </summary>
    Private _isConfezione As Boolean = False
    ''' <summary>
    ''' Taken from the article record, and forced to False for packages. A composite article cannot
    ''' have its stock or loose stock edited, and it disables the reorder button.
    ''' </summary>
    Private _isComposto As Boolean = False
    ''' <summary>
    ''' Code of the underlying single article. For an article it is the code itself; for a package
    ''' it is looked up through a stored procedure. Every article-level stock query uses this code.
    ''' </summary>
    Private _codiceArticolo As String = ""
    Private _codiceProdottoFornitore As String = ""
    Private _denominazioneProdotto As String = ""
    ''' <summary>
    ''' Both prices can be changed from the keypad, but only the undated save sends them to the
    ''' database and to the calling form.
    ''' </summary>
    Private _prezzoAcquisto As Decimal = 0.0
    Private _prezzoVendita As Decimal = 0.0
    ''' <summary>
    ''' Article stock in pieces. It is one of the three addends of the total and, for an article,
    ''' also the starting value of the editable stock.
    ''' </summary>
    Private _giacenzaArticolo As Decimal = 0.0

    ''' <summary>
    ''' Product stock expressed in its purchase unit, shown when the unit checkbox is ticked.
    ''' Whenever the stock is edited in either unit, the other figure is recomputed from the
    ''' database so the two match.
    ''' </summary>
    Private _giacenzaProdottoUDMA As Decimal = 0.0
    ''' <summary>
    ''' Purchase unit returned together with that stock. It is also used as the caption for the
    ''' loose-stock unit and as the unit sent to the caller with the loose stock.
    ''' </summary>
    Private _UDMAProdotto As String = ""
    ''' <summary>
    ''' Loose stock in purchase units. This is the value the keypad edits and the one Confirm sends
    ''' as the new loose stock.
    ''' </summary>
    Private _giacenzaSfusoArticoloUDMA As Decimal = 0.0
    ''' <summary>
    ''' The same loose stock converted to pieces and rounded with stdRND. It feeds only the total
    ''' and its label, and editing the loose stock leaves it unchanged.
    ''' </summary>
    Private _giacenzaSfusoArticoloPEZZI As Decimal = 0.0

    ''' <summary>
    ''' Pieces of the article that are held inside packages.
    ''' </summary>
    Private _giacenzaInConfezione As Decimal = 0.0
    ''' <summary>
    ''' Sum of the article stock, the loose pieces and the pieces in packages. For example, 10 + 2 +
    ''' 24 gives 36. It is used for display only.
    ''' </summary>
    Private _giacenzaTotale As Decimal = 0.0

    ''' <summary>
    ''' Editable stock of the product itself: the package count for a package, or the article pieces
    ''' for an article. Confirm rounds this value and saves it.
    ''' </summary>
    Private _giacenzaProdotto As Decimal = 0.0


    '****************************************
    'VARIABILI PER LA GESTIONE DEI CONTROLLI
    '****************************************
    Private _gestisciEventiListViewSelectionChange As Boolean = False
    ''' <summary>
    ''' Set while the list selection handler assigns CodiceProdotto, so the setter does not reload
    ''' and reselect the list that triggered the call.
    ''' </summary>
    Private _triggerCallFromListView As Boolean = False
    ''' <summary>
    ''' Set by MouseClick and cleared in MouseUp's Finally. MouseUp reads it as meaning that the
    ''' current press already produced an item click.
    ''' </summary>
    Private _triggerClickBeforeUp As Boolean = False
    ''' <summary>
    ''' Text of the most recently selected list item. MouseUp acts only once this is non-empty, that
    ''' is, after at least one selection.
    ''' </summary>
    Private _lastSelectedItem As String = ""

    '********************************
    'VARIABILI PER LA GESTIONE DEL DB
    '********************************
    Private _conn As SqlConnection

    ''' <summary>
    ''' Raised by the registry button just before the form closes. Handlers receive the trimmed
    ''' article code shown on screen, not the package code.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String)

    ''' <summary>
    ''' Builds the form at a fixed size and position, makes it an MDI child when a container is
    ''' given, sets up rescaling and captions, and then records the dated-adjustment mode. The
    ''' product itself is loaded later, through CodiceProdotto. Errors are shown rather than thrown,
    ''' so the caller always receives the form object.
    ''' </summary>
    Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal rettificaInData As Boolean = False, Optional ByVal dataRettifica As DateTime = Nothing)
        MyBase.New()
        Try

            'Chiamata richiesta da Designer
            InitializeComponent()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY


            'AGGIUNTA CODICE DI INIZIALIZZAZIONE

            With Me
                '***************************
                ' dimensionamento e posizione
                '***************************
                .Width = 788
                ' The same 788 x 429 size is passed to the rescaler below as the form's base size,
                ' so if you change one you must change the other.
                .Height = 429

                'aggiustamento del FORM alla risoluzione corrente dello schermo
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)

                'locazione
                .Location = New Point(118, 100)

                'controllo se devo includerlo in un ambiente MDI (x ora in windows mode)
                If Not IsNothing(._contenitoreMDI) Then
                    ' As an MDI child, the form keeps the offsets, and they are added to the title
                    ' and border values given to the rescaler.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container, the offsets are discarded so that the rescaler
                    ' works only with the standard frame sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            '*****************************************************
            ' RESCALING FORM
            '****************************************************
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(CType(Me, Windows.Forms.Control), 1024, _
                                                                    768, _
                                                                    Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                                    Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                                    Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                    Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                    Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                    788, 429)

            '******************************************************
            ' CARICA I CONTROLLI GRAFICI CON GLI OGGETTI GRAFICI
            '*****************************************************
            Call CaricaImmagini()

            '*****************************************************
            ' CARICA I LABELS DEL FORM SE PREVISTO IL MULTILNG
            '****************************************************
            Call CaricaTesti()

            '*************************************************
            ' controllo se devo visualizzare il led della rettifica in data
            '*************************************************
            _rettInData = rettificaInData
            ' When the optional date is omitted, it is Date's default value. That value is read
            ' only when rettificaInData is True.
            _dataRettifica = dataRettifica
            If _rettInData Then
                _lblLEDRettInData.Visible = True
                ' The indicator text shows the adjustment date in day/month/year hour:minute form.
                _lblLEDRettInData.Text = "RETTIFICA IN DATA " & Format(_dataRettifica, "dd/MM/yyyy HH:mm")
            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me


            End With
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' The title and the three button captions come from message keys built on
                ' MSGPREFX. The leading spaces pad the title text.
                .Text = "   " & _DG(MSGPREFX & "0001")

                ._bnConferma.Text = _DG(MSGPREFX & "0006")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0007")
                ._btnParametriRiordinoArticolo.Text = _DG(MSGPREFX & "0017")

            End With

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' Disposes the rescaler created in the constructor and clears the reference before the
            ' heap cleanup runs.
            Call Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'pulizia delle variabili e dell'heap
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            ' Closes without saving. Keypad edits exist only in the fields, so they are discarded
            ' with the form.
            Me.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#Region "DataBindingProperty"
    '****************************
    'CODICE PRODOTTO
    '****************************
    Public Property CodiceProdotto() As String
        Get
            Return Me._codiceProdotto
        End Get
        Set(ByVal value As String)
            ' A code longer than three characters loads the product. Nothing, a blank or any
            ' shorter code such as "AB1" resets every field, label and the list to empty or zero.
            Try

                ' Requiring more than three characters also guarantees that the two-character
                ' prefix read below exists, so Substring cannot fail.
                If Not IsNothing(value) AndAlso value.Trim <> "" AndAlso Len(value) > 3 Then
                    Me._codiceProdotto = value

                    ' Any code whose first two characters differ from the single-article prefix is
                    ' treated as a package.
                    Me._isConfezione = value.Substring(0, 2) <> Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO

                    'se la determinazione di prodotto è una confezione
                    If Me._isConfezione Then
                        Dim cnf As ElriTor.Values.Confezione = Nothing
                        ' GetFullConfezioneByCode returns a new empty package when no row matches
                        ' or the query fails, so the fields below receive its defaults instead of
                        ' raising an error.
                        cnf = Me.GetFullConfezioneByCode(value)
                        Me._codiceProdottoFornitore = cnf.CodiceArtFornitore
                        Me._denominazioneProdotto = cnf.Denominazione
                        Me._isComposto = False
                        ' The package's article code is fetched separately so that the stock
                        ' queries below run against the article, not the package.
                        Me._codiceArticolo = Me.GetCodiceArticoloByCodiceProdotto(value)
                        Me._prezzoAcquisto = cnf.Prezzoacq
                        Me._prezzoVendita = cnf.PrezzoVen


                    Else  'se è un articolo singolo
                        Dim art As ElriTor.Values.Article = Nothing
                        ' Article data comes from the lookup of the generalized search form,
                        ' through the wrapper below.
                        art = Me.GetArticoloFromCode(value)
                        Me._codiceProdottoFornitore = art.CodeArtFornitore
                        Me._denominazioneProdotto = art.Denominazione
                        Me._isComposto = art.ArticoloComposto
                        ' For a single article, the product code and the article code are the
                        ' same.
                        Me._codiceArticolo = value
                        Me._prezzoAcquisto = art.PrezzoAcquisto
                        Me._prezzoVendita = art.PrezzoVendita
                    End If

                    'in ogni caso prendo sempre la giacenza singola (pezzi x udma e sfuso)
                    Me._giacenzaArticolo = GetGiacenzaArticolo(Me._codiceArticolo)
                    ' Called with default arguments, the procedure returns the stored stock and
                    ' its purchase unit, not a conversion. The next line reads the unit from a
                    ' second identical call.
                    Me._giacenzaProdottoUDMA = GetGiacenzaProdottoInUdmModeAcquisto(Me._codiceProdotto).Quantita
                    Me._UDMAProdotto = GetGiacenzaProdottoInUdmModeAcquisto(Me._codiceProdotto).UdmModeAcquisto
                    Me._giacenzaSfusoArticoloUDMA = GetGiacenzaSfusoProdotto(Me._codiceArticolo)
                    ' Loose stock is converted from purchase units to pieces and rounded with
                    ' stdRND before it enters the total. For example, 0.5 units of 12 pieces each
                    ' gives 6.
                    Me._giacenzaSfusoArticoloPEZZI = stdRND(GetQuantitaSfusoInPezzi(Me._codiceArticolo, Me._giacenzaSfusoArticoloUDMA))


                    'poi prendo la somma delle giacenze negli articoli rinchiusi nelle confezioni
                    Me._giacenzaInConfezione = GetTotaleArticoliInConfezioni(Me._codiceArticolo)

                    'ed infine sommo tali giacenze per farne il totale 
                    Me._giacenzaTotale = Me._giacenzaArticolo + Me._giacenzaSfusoArticoloPEZZI + Me._giacenzaInConfezione


                    'SE E' UNA CONFEZIONE
                    If Me._isConfezione Then
                        ' For a package, the editable stock is the number of packages, not the
                        ' number of pieces.
                        Me._giacenzaProdotto = GetGiacenzaConfezioni(Me._codiceProdotto)


                    Else 'SE E' UN ARTICOLO

                        ' For an article, the editable stock starts as the article stock in pieces
                        ' read above.
                        Me._giacenzaProdotto = Me._giacenzaArticolo

                    End If


                    Me._lblCodiceProdotto.Text = value
                    Me._lblCodiceArtFor.Text = Me._codiceProdottoFornitore
                    Me._lblDenominazione.Text = Me._denominazioneProdotto
                    Me._lblCodiceArticolo.Text = Me._codiceArticolo

                    If Me._isConfezione Then
                        Me._lblTipologiaProdotto.Text = "CONFEZIONE"
                    Else
                        ' IIf returns Object, so the label receives one of the two literal
                        ' captions through implicit conversion.
                        Me._lblTipologiaProdotto.Text = IIf(Me._isComposto, "ARTICOLO COMPOSTO", "ARTICOLO")
                    End If

                    'solo se l'attivazione del FORM non è FOLLOWING LO STATO DELLA LISTA
                    If Not Me._triggerCallFromListView Then

                        'carico gli art collegati ed in seguito seleziono la riga
                        Me.GetArticoloConfezioniCollegate(Me._codiceProdotto)

                        ' Reselects the current code in the freshly loaded list with handling
                        ' switched off, so the selection does not re-enter this setter. The flag
                        ' is then set to True, and from this point user selections in the list
                        ' reload the product; before the first load it is False.
                        For Each ritemLv As ListViewItem In Me._lsvElementiCollegati.Items
                            If ritemLv.Text = Me._codiceProdotto Then
                                Me._gestisciEventiListViewSelectionChange = False
                                ritemLv.Selected = True
                                Me._gestisciEventiListViewSelectionChange = True
                                Exit For
                            End If
                        Next
                    End If


                    ' Prices and stock figures are formatted with stdFRM. The editable stock and
                    ' loose stock are shown later by VisualizzaGiacenzaProdotto.
                    Me._lblPrezzoAcquisto.Text = stdFRM(Me._prezzoAcquisto)
                    Me._lblPrezzoVendita.Text = stdFRM(Me._prezzoVendita)


                    Me._lblGiacenzaArticolo.Text = stdFRM(Me._giacenzaArticolo)
                    Me._lblGiacenzaSfusoInPezzi.Text = stdFRM(Me._giacenzaSfusoArticoloPEZZI)
                    Me._lblGiacenzaInConfezione.Text = stdFRM(Me._giacenzaInConfezione)
                    Me._lblGiacenzaTotale.Text = stdFRM(Me._giacenzaTotale)

                    ' Unticking the checkbox raises CheckedChanged only if it was ticked, so
                    ' VisualizzaGiacenzaProdotto is also called directly to make sure the display
                    ' is refreshed.
                    Me._ckbUDMA.Checked = False
                    Me.VisualizzaGiacenzaProdotto()

                    ' Reorder parameters are offered only for a plain single article outside dated
                    ' mode. Packages, composite articles and dated mode disable the button.
                    If Not Me._isConfezione And Not Me._isComposto And Not Me._rettInData Then
                        Me._btnParametriRiordinoArticolo.Enabled = True
                    Else
                        Me._btnParametriRiordinoArticolo.Enabled = False
                    End If

                Else
                    ' Reset branch: clears every cached figure and label and empties the
                    ' linked-items list, so Confirm would work on an empty code.
                    Me._codiceProdotto = ""
                    Me._isConfezione = False
                    Me._isComposto = False
                    Me._codiceArticolo = ""
                    Me._codiceProdottoFornitore = ""
                    Me._denominazioneProdotto = ""
                    Me._prezzoAcquisto = 0.0
                    Me._prezzoVendita = 0.0
                    Me._giacenzaArticolo = 0.0

                    Me._giacenzaProdottoUDMA = 0.0
                    Me._UDMAProdotto = ""
                    Me._giacenzaSfusoArticoloUDMA = 0.0
                    Me._giacenzaSfusoArticoloPEZZI = 0.0
                    Me._giacenzaInConfezione = 0.0
                    Me._giacenzaTotale = 0.0

                    Me._giacenzaProdotto = 0.0

                    Me._lblCodiceProdotto.Text = ""
                    Me._lblCodiceArtFor.Text = ""
                    Me._lblDenominazione.Text = ""
                    Me._lblCodiceArticolo.Text = ""

                    Me._lblTipologiaProdotto.Text = ""

                    'ripulisco le listview
                    Me._lsvElementiCollegati.Items.Clear()

                    Me._lblPrezzoAcquisto.Text = stdFRM(Me._prezzoAcquisto)
                    Me._lblPrezzoVendita.Text = stdFRM(Me._prezzoVendita)


                    Me._lblGiacenzaArticolo.Text = stdFRM(Me._giacenzaArticolo)
                    Me._lblGiacenzaSfusoInPezzi.Text = stdFRM(Me._giacenzaSfusoArticoloPEZZI)
                    Me._lblGiacenzaInConfezione.Text = stdFRM(Me._giacenzaInConfezione)
                    Me._lblGiacenzaTotale.Text = stdFRM(Me._giacenzaTotale)

                    Me._ckbUDMA.Checked = False
                    Me.VisualizzaGiacenzaProdotto()

                    ' With no product loaded, the reorder button stays disabled.
                    Me._btnParametriRiordinoArticolo.Enabled = False


                End If

            Catch ex As Exception
                ' A failed lookup is shown, and the setter returns with whatever fields and labels
                ' had already been assigned before the failure.
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Shows the editable stock either as pieces or packages, or in the purchase unit, depending on
    ''' the checkbox. The checkbox caption is used as the unit label. It also shows the loose-stock
    ''' row for articles and hides it for packages. It only reads fields and never queries the
    ''' database.
    ''' </summary>
    Public Sub VisualizzaGiacenzaProdotto()
        Try

            If Not Me._ckbUDMA.Checked Then
                Me._lblGiacenzaProdotto.Text = stdFRM(Me._giacenzaProdotto)
                ' Unchecked: the caption names the unit of _giacenzaProdotto, which is packages
                ' for a package and pieces for an article.
                Me._ckbUDMA.Text = IIf(Me._isConfezione, UDM_CONFEZIONI, UDM_PEZZI)
            Else
                ' Checked: the purchase-unit figure is assigned without stdFRM, through implicit
                ' Decimal-to-String conversion, and the caption becomes the purchase unit.
                Me._lblGiacenzaProdotto.Text = Me._giacenzaProdottoUDMA
                Me._ckbUDMA.Text = Me._UDMAProdotto
            End If

            ' Loose stock applies only to articles, so its three labels are hidden for packages.
            Me._lblDescSfusoInUDMA.Visible = Not Me._isConfezione
            Me._lblSfusoInUDMA.Visible = Not Me._isConfezione
            Me._lblUDMSfuso.Visible = Not Me._isConfezione

            ' The loose figure is also shown through implicit conversion, in purchase units, next
            ' to the same unit caption as the stock.
            Me._lblSfusoInUDMA.Text = Me._giacenzaSfusoArticoloUDMA
            Me._lblUDMSfuso.Text = Me._UDMAProdotto

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Toggling the unit only switches which cached figure is shown; no database call is made here.
    ''' </summary>
    Private Sub _ckbUDMA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ckbUDMA.CheckedChanged
        Try
            Me.VisualizzaGiacenzaProdotto()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Only selections count, not deselections. The item text is always recorded for MouseUp, but
    ''' the product is reloaded only when selection handling is on, which the setter turns on after
    ''' filling the list.
    ''' </summary>
    Private Sub _lsvElementiCollegati_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles _lsvElementiCollegati.ItemSelectionChanged
        Try
            If e.IsSelected Then
                Me._lastSelectedItem = e.Item.Text
                If Me._gestisciEventiListViewSelectionChange Then

                    'se la selezione è avvenuta in seguito ad un call x codice prodotto il (form è follower)
                    'non ri-triggero' l'evento
                    Me._triggerCallFromListView = True
                    ' The setter catches its own errors, so execution always returns here and the
                    ' flag is cleared. A later direct assignment of CodiceProdotto then reloads
                    ' the list again.
                    Me.CodiceProdotto = e.Item.Text
                    Me._triggerCallFromListView = False
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Marks that this press produced a click on an item. MouseUp reads the mark and clears it.
    ''' </summary>
    Private Sub _lsvElementiCollegati_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _lsvElementiCollegati.MouseClick

        Me._triggerClickBeforeUp = True

    End Sub

    ''' <summary>
    ''' When a press ends without an item click, for example when it is released on empty space, the
    ''' row of the product being displayed is selected again. This keeps the list highlight in line
    ''' with the form.
    ''' </summary>
    Private Sub _lsvElementiCollegati_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _lsvElementiCollegati.MouseUp

        Try

            ' Does nothing until an item has been selected at least once, or when this press
            ' already produced an item click.
            If Not Me._triggerClickBeforeUp AndAlso Me._lastSelectedItem <> "" Then
                For Each ritemLv As ListViewItem In Me._lsvElementiCollegati.Items
                    If ritemLv.Text = Me._codiceProdotto Then
                        ' Selection events are switched off around the reselect, so the setter
                        ' does not reload the current product and stock and prices typed on the
                        ' keypad are kept.
                        Dim gestisciEventi As Boolean = Me._gestisciEventiListViewSelectionChange
                        Me._gestisciEventiListViewSelectionChange = False
                        ritemLv.Selected = True
                        Me._gestisciEventiListViewSelectionChange = gestisciEventi
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' Cleared in Finally so that the next press starts unmarked, even if reselection
            ' raised an error.
            Me._triggerClickBeforeUp = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the shown article code to the clipboard. Trim removes any trailing spaces that a
    ''' fixed-length NChar value carries.
    ''' </summary>
    Private Sub _lblCodiceArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblCodiceArticolo.Click
        Try
            GestioneClipBoard.CLB_SET_STRING(Me._lblCodiceArticolo.Text.Trim, True)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the shown product code to the clipboard, trimmed in the same way as the article code.
    ''' </summary>
    Private Sub _lblCodiceProdotto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblCodiceProdotto.Click
        Try
            Call CLB_SET_STRING(Me._lblCodiceProdotto.Text.Trim, True)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the package row through SP_SELECT_CONFEZIONE_BYCODE. The result starts as an empty
    ''' package, and each row read overwrites it, so with several rows the last one wins and with
    ''' none the empty object is returned.
    ''' </summary>
    Private Function GetFullConfezioneByCode(ByVal code As String) As Values.Confezione
        Dim cmd As SqlClient.SqlCommand = Nothing

        GetFullConfezioneByCode = New Values.Confezione

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                ' Setting ConnectionString and calling Open both require _conn to be closed on
                ' entry. Every helper that shares it must therefore release it in Finally before
                ' the next helper runs.
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandText = "SP_SELECT_CONFEZIONE_BYCODE"
                    .CommandType = CommandType.StoredProcedure
                    ' The code is sent as NChar(16), the width used for product codes by every
                    ' procedure in this form.
                    AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)

                End With


                ' Columns are mapped by name. A missing column or a NULL in a non-nullable
                ' property raises an error that lands in Catch, and the partly filled object is
                ' returned.
                Dim dtr As SqlClient.SqlDataReader = cmd.ExecuteReader
                While dtr.Read

                    GetFullConfezioneByCode.Codice = code
                    GetFullConfezioneByCode.Denominazione = dtr.Item("DENOMINAZIONE")


                    GetFullConfezioneByCode.Scontoacq = dtr.Item("SCONTO")
                    GetFullConfezioneByCode.Maggiorazioneacq = dtr.Item("MAGGIORAZIONE")
                    GetFullConfezioneByCode.AliqScontoacq = dtr.Item("ALIQSCONTO")
                    GetFullConfezioneByCode.AliqMaggiorazioneacq = dtr.Item("ALIQMAGGIORAZIONE")

                    GetFullConfezioneByCode.PrezzoVen = dtr.Item("PREZZOVENDITA")
                    GetFullConfezioneByCode.Prezzoacq = dtr.Item("PREZZO")

                    GetFullConfezioneByCode.Scontoven = dtr.Item("SCONTO")
                    GetFullConfezioneByCode.Maggiorazioneven = dtr.Item("MAGGIORAZIONE")
                    GetFullConfezioneByCode.AliqScontoven = dtr.Item("ALIQSCONTO")
                    GetFullConfezioneByCode.AliqMaggiorazioneven = dtr.Item("ALIQMAGGIORAZIONE")


                    GetFullConfezioneByCode.Quantita = dtr.Item("QUANTITA")
                    GetFullConfezioneByCode.CodiceBarre = dtr.Item("CODICEABARRE")
                    GetFullConfezioneByCode.QuantitaConfezioni = dtr.Item("CONFEZIONI")

                    GetFullConfezioneByCode.Valorescmagacq = dtr.Item("VALORESCMAGG")
                    GetFullConfezioneByCode.Valorescmagven = dtr.Item("VALORESCMAGGVEN")
                    GetFullConfezioneByCode.CodiceArtFornitore = dtr.Item("CODARTFORNITORE")
                    GetFullConfezioneByCode.InPromozione = dtr.Item("INPROMOZIONE")
                    GetFullConfezioneByCode.Agio = dtr.Item("AGIO")

                    GetFullConfezioneByCode.ModeAcquisto = dtr.Item("MODEACQUISTO")
                    GetFullConfezioneByCode.ModeVendita = dtr.Item("MODEVENDITA")

                    GetFullConfezioneByCode.Peso = dtr.Item("PESO")
                    GetFullConfezioneByCode.UdmRiordino = dtr.Item("UDMRIORDINO")

                    GetFullConfezioneByCode.fornitore = dtr.Item("CODFORNITORE")
                    GetFullConfezioneByCode.isdefault = dtr.Item("ISDEFAULT")

                End While
                ' The reader is closed before Finally releases the shared connection.
                dtr.Close()

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Delegates to the lookup of a throwaway Z010_RicercaGeneralizzata instance created with this
    ''' form as its owner. The empty Article assigned first is replaced by whatever the lookup
    ''' returns.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String) As Values.Article
        Dim z010 As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Nothing, Nothing, "", Values.Applicativo.Retail)


        GetArticoloFromCode = New Values.Article

        GetArticoloFromCode = z010.GetArticoloFromCode(code)

        z010 = Nothing
    End Function


    ''' <summary>
    ''' Maps a product code to its article code through an output parameter. It returns "" when the
    ''' call fails, and a NULL output also becomes "" through DBNull.ToString.
    ''' </summary>
    Private Function GetCodiceArticoloByCodiceProdotto(ByVal codiceProdotto As String) As String
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim param As SqlClient.SqlParameter = Nothing

        GetCodiceArticoloByCodiceProdotto = ""

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_GET_CODARTICOLO_BY_CODPRODOTTO"
                    AddParameter(cmd, "@codProdotto", ParameterDirection.Input, codiceProdotto, SqlDbType.NChar, 16)
                    param = AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                    .ExecuteNonQuery()

                End With

                GetCodiceArticoloByCodiceProdotto = param.Value.ToString

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try


    End Function

    ''' <summary>
    ''' Fills the linked-items list with one row per result of SP_SELECT_PRODOTTI_COLLEGATI: column
    ''' 0 as the item text, the fixed text "F.U.", then column 1. It uses its own connection, which
    ''' is destroyed afterwards, instead of _conn.
    ''' </summary>
    Private Sub GetArticoloConfezioniCollegate(ByVal codiceProdotto As String)

        Dim cnTmp As New SqlConnection
        Dim dtb = New DataTable("RISULTATI")
        Dim item As ListViewItem

        ' The list is cleared before the query runs, so a failed query leaves it empty.
        Me._lsvElementiCollegati.Items.Clear()

        Try

            cnTmp.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cnTmp.Open()

            Dim Pars(0) As SqlClient.SqlParameter
            Pars(0) = GetPar__IN("@codeProduct", codiceProdotto, SqlDbType.NChar, 16)

            FillDataTableBySPInTransazione(cnTmp, Nothing, "SP_SELECT_PRODOTTI_COLLEGATI", Pars, dtb)
            Dim dtr() As DataRow = dtb.Select
            Dim row As DataRow
            For Each row In dtb.Rows
                item = New ListViewItem()
                ' The item text must equal the product code exactly, because the reselection loops
                ' in the setter and in MouseUp compare it with _codiceProdotto.
                item.SubItems(0).Text = row(0).ToString
                item.SubItems.Add("F.U.")
                item.SubItems.Add(row(1).ToString)
                Me._lsvElementiCollegati.Items.Add(item)
            Next
            dtb.Dispose()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(cnTmp)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the article stock in pieces from a Float output parameter. A failure or a NULL
    ''' output, which makes Double.Parse throw, is shown and returns 0.0.
    ''' </summary>
    Private Function GetGiacenzaArticolo(ByVal code As String) As Double
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim param As SqlClient.SqlParameter = Nothing

        GetGiacenzaArticolo = 0.0

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO"
                    AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                    param = AddParameter(cmd, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 8)
                    .ExecuteNonQuery()

                End With

                GetGiacenzaArticolo = Double.Parse(param.Value.ToString)

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Function

    '''<summary>
    ''' propone la giacenza dello sfuso surplus
    ''' </summary>
    ''' <param name="codiceProdotto">se prodotto is confezione, codice conf altrimenti articolo singolo</param>
    ''' <returns>0 - 99999999 giacenza sfuso
    ''' </returns>
    ''' <remarks>prenderà anche lo sfuso articolo standard legato allo sfuso surplus + lo sfuso della confezione.
    ''' Se il codice prodotto è un articolo singolo tornerà solamente lo sfuso articolo.</remarks>
    Private Function GetGiacenzaSfusoProdotto(ByVal codiceProdotto As String) As Decimal
        ' Calls the procedure that returns three stock outputs and returns only the loose one. All
        ' three are parsed, so a NULL in any of them raises an error that is shown.
        Dim cmd As SqlClient.SqlCommand = Nothing


        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE"
                    AddParameter(cmd, "@codProdotto", ParameterDirection.Input, codiceProdotto, SqlDbType.NChar, 16)
                    Dim paramGiacenzaProdotto As SqlClient.SqlParameter = AddParameter(cmd, "@giacenza", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                    Dim paramGiacenzaSfuso As SqlClient.SqlParameter = AddParameter(cmd, "@giacenzaSfuso", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                    Dim paramGiacenzaInConfezioni As SqlClient.SqlParameter = AddParameter(cmd, "@giacenzaInConfezioni", ParameterDirection.Output, 0, SqlDbType.Float, 0)

                    .ExecuteNonQuery()

                    Dim giacenzaProdotto As Decimal = Decimal.Parse(paramGiacenzaProdotto.Value.ToString)
                    GetGiacenzaSfusoProdotto = Decimal.Parse(paramGiacenzaSfuso.Value.ToString)
                    Dim giacenzaInConfezioni As Decimal = Decimal.Parse(paramGiacenzaInConfezioni.Value.ToString)

                End With

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Converts a quantity in purchase units into pieces through SP_CONVERT_QTAINUDMA_IN_PEZZI, on
    ''' a local connection. It returns 0 on failure, and CDec of a NULL output also ends up in
    ''' Catch.
    ''' </summary>
    Private Function GetQuantitaSfusoInPezzi(ByVal codeProduct As String, ByVal sfusoInUDMA As Decimal) As Decimal
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand

        GetQuantitaSfusoInPezzi = 0

        cmd = Nothing
        conn = Nothing


        Try

            If IsNothing(conn) Then
                conn = New SqlConnection
            End If

            'Setto la stringa di connessione e la apro
            conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            'Setup il command da eseguire
            cmd = conn.CreateCommand()
            cmd.CommandText = "SP_CONVERT_QTAINUDMA_IN_PEZZI"
            cmd.CommandType = CommandType.StoredProcedure


            'setup parametri
            AddParameter(cmd, "@codeProduct", ParameterDirection.Input, codeProduct, SqlDbType.NChar, 16)
            AddParameter(cmd, "@giacenzaIniziale", ParameterDirection.Input, sfusoInUDMA, SqlDbType.Float, 0)
            Dim rValue As SqlClient.SqlParameter = AddParameter(cmd, "@giacenzaFinale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            cmd.ExecuteNonQuery()


            GetQuantitaSfusoInPezzi = CDec(rValue.Value)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try

    End Function

    '''<summary>
    ''' propone la giacenza di un prodotto convertita nella udm mode acquisto
    ''' </summary>
    '''<param name="code">codice prodotto (articolo o confezione) </param>
    '''<param name="modeConverti">true se la giacenza sarà convertita nella mode acquisto, 
    ''' false in altro caso.</param>
    '''<param name="qtaIniziale">valore della giacenza iniziale da convertire.
    ''' Il valore della giacenza va inserendolo insieme al valore del modeConverti=false,
    ''' ES: 100 confezioni da convertire dovrà andarci dentro modeConverti false e qtaIniziale 100.
    ''' Se tu terrai qta e mode confermati, inserisci qtaIniziale a 0.</param>
    '''<returns>GiacenzaInModeAcquisto che indica la giacenza immagazzinata in una determinata udm.</returns>
    Private Function GetGiacenzaProdottoInUdmModeAcquisto(ByVal code As String, Optional ByVal modeConverti As Boolean = False _
                                                            , Optional ByVal qtaIniziale As Decimal = 0.0) As Values.GiacenzaInModeAcquisto
        ' Used in two ways here. With default arguments it returns the stored stock and its
        ' purchase unit. With modeConverti True and a quantity, it converts that quantity of
        ' pieces or packages into the purchase unit, after a keypad edit. It returns an empty
        ' result object on failure.
        Dim cmd As SqlClient.SqlCommand = Nothing

        GetGiacenzaProdottoInUdmModeAcquisto = New Values.GiacenzaInModeAcquisto

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODPRD_INMODEACQUISTO"
                    AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                    Dim paramQtaFin As SqlClient.SqlParameter = AddParameter(cmd, "@qtaFinale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                    Dim paramModeAcq As SqlClient.SqlParameter = AddParameter(cmd, "@modeAcquisto", ParameterDirection.Output, "", SqlDbType.NVarChar, 5)
                    'params di setting
                    AddParameter(cmd, "@modeConverti", ParameterDirection.Input, modeConverti, SqlDbType.Bit, 0)
                    AddParameter(cmd, "@qtaIniziale", ParameterDirection.Input, qtaIniziale, SqlDbType.Float, 0)

                    .ExecuteNonQuery()

                    ' The code and both outputs are copied into the result, converted from the
                    ' parameters' values.
                    GetGiacenzaProdottoInUdmModeAcquisto.Codice = code
                    GetGiacenzaProdottoInUdmModeAcquisto.Quantita = paramQtaFin.Value.ToString
                    GetGiacenzaProdottoInUdmModeAcquisto.UdmModeAcquisto = paramModeAcq.Value.ToString

                End With

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of the article's pieces that are held inside packages, from a Float
    ''' output parameter. It returns 0.0 if the call fails or the output cannot be parsed.
    ''' </summary>
    Private Function GetTotaleArticoliInConfezioni(ByVal code As String) As Double
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim param As SqlClient.SqlParameter = Nothing

        GetTotaleArticoliInConfezioni = 0.0

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO"
                    AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                    param = AddParameter(cmd, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 8)
                    .ExecuteNonQuery()

                End With

                GetTotaleArticoliInConfezioni = Double.Parse(param.Value.ToString)

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of packages in stock for a package code. For packages, this figure is the
    ''' editable stock.
    ''' </summary>
    Private Function GetGiacenzaConfezioni(ByVal code As String) As Double
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim param As SqlClient.SqlParameter = Nothing

        GetGiacenzaConfezioni = 0.0

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = getStringConnection(Values.Applicativo.Retail)
                .Open()
                cmd = .CreateCommand

                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODECONF"
                    AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                    param = AddParameter(cmd, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 8)
                    .ExecuteNonQuery()

                End With

                GetGiacenzaConfezioni = Double.Parse(param.Value.ToString)

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Function

    Private Function GetUdmAcquisto(ByVal code As String) As String
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection

        GetUdmAcquisto = ""

        Try

            If IsNothing(conn) Then
                conn = New SqlConnection
            End If

            conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            'esecuzione comando di update
            cmd = conn.CreateCommand()

            With cmd
                .CommandType = System.Data.CommandType.StoredProcedure
                .CommandText = "SP_GET_UDMA_BYCODART"

                AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                Dim param As SqlClient.SqlParameter = AddParameter(cmd, "@UDMA", ParameterDirection.Output, "", SqlDbType.VarChar, 5)
                .ExecuteNonQuery()

                GetUdmAcquisto = param.Value.ToString

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try

    End Function

    '''<summary>
    ''' imposta la nuova giacenzae del prodotto corrente per le giacenze  NO DATE
    ''' </summary>
    ''' <param name="newGiac">rappresenta la nuova giacenza del prodotto</param>
    Private Function SetGiacenzaWithoutDate(ByVal code As String, ByVal newGiac As Decimal, ByVal nuovaGiacenzaSfuso As Decimal, ByVal isConf As Boolean, ByVal prezzoAcquisto As Decimal, ByVal prezzoVendita As Decimal) As Integer
        ' Writes the stock, loose stock and both prices in one stored-procedure call inside a
        ' transaction, tagged with the company key and the operator code. It returns 0 on success,
        ' or -1 after showing the error and rolling back.
        Dim cmd As SqlClient.SqlCommand
        SetGiacenzaWithoutDate = 0
        Dim transaction As SqlTransaction = Nothing


        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            ' The transaction wraps a single command, so Commit or Rollback decides whether
            ' everything the procedure wrote is kept.
            transaction = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            cmd = Nothing
            cmd = _conn.CreateCommand()

            With cmd
                .Transaction = transaction

                .CommandText = "SP_UPDATE_GIACENZA_PREZZI_BYPRODOTTO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codeProdotto", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@prezzoAcquisto", ParameterDirection.Input, prezzoAcquisto, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cmd, "@prezzoVendita", ParameterDirection.Input, prezzoVendita, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cmd, "@giacenza", ParameterDirection.Input, newGiac, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cmd, "@isConfezione", ParameterDirection.Input, isConf, SqlDbType.Bit, 1)
                ' The company key is sent upper-cased, as NChar(3).
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@giacenzaSfuso", ParameterDirection.Input, nuovaGiacenzaSfuso, SqlDbType.Float, 0)

                .ExecuteNonQuery()

                transaction.Commit()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            ' Rolls back only if a transaction was begun. A failure while setting up or opening
            ' the connection leaves it Nothing.
            If transaction IsNot Nothing Then
                transaction.Rollback()
            End If
            Return -1
        Finally
            ' Runs whether the update succeeded or failed, after Commit or Rollback.
            DestroyConnection(_conn)
        End Try
    End Function

    '''<summary>
    ''' imposta la nuova giacenza del Prodotto corrente 
    ''' per le giacenze con data  (inserimento nel dg di una data nuova)
    ''' </summary>
    ''' <param name="newGiac">La giacenza da usare x il nuovo inserimento</param>
    ''' <param name="dataRettifica">rappresenta la data della rettifica</param>
    Private Function UpdateGiacenzaWithDate(ByVal code As String, _
                                         ByRef newGiac As Decimal, _
                                         ByRef isConf As Boolean, _
                                         ByVal dataRettifica As Date) As Integer

        ' Inserts a dated stock record at the adjustment date. newGiac is ByRef and, after a
        ' successful commit, is replaced by the stock value the procedure reports, so Confirm
        ' forwards that value. It returns 0 on success and -1 on any error.
        Dim cmd As SqlClient.SqlCommand
        UpdateGiacenzaWithDate = 0
        Dim transaction As SqlTransaction = Nothing
        Dim par As SqlClient.SqlParameter
        Dim par2 As SqlClient.SqlParameter


        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If

            'CALCOLO X L'INSERIMENTO
            Me._conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Me._conn.Open()

            transaction = Me._conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            cmd = Nothing
            cmd = Me._conn.CreateCommand()
            par = New SqlClient.SqlParameter
            par2 = New SqlClient.SqlParameter

            With cmd
                .Transaction = transaction

                .CommandText = "SP_INSERT_GIACENZE_IN_DATA_FROM_DATE"
                .CommandType = CommandType.StoredProcedure
                ' A timeout of 0 removes the time limit, so the call waits until the procedure
                ' finishes.
                .CommandTimeout = 0

                AddParameter(cmd, "@codprodotto", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                AddParameter(cmd, "@giacNew", ParameterDirection.Input, newGiac, SqlDbType.Float, 0)
                ' The date travels as separate parts and seconds are not sent, so an adjustment at
                ' 14:30:45 is recorded at 14:30.
                AddParameter(cmd, "@giorno", ParameterDirection.Input, dataRettifica.Day, SqlDbType.TinyInt, 1)
                AddParameter(cmd, "@mese", ParameterDirection.Input, dataRettifica.Month, SqlDbType.TinyInt, 1)
                AddParameter(cmd, "@anno", ParameterDirection.Input, dataRettifica.Year, SqlDbType.SmallInt, 0)
                AddParameter(cmd, "@ora", ParameterDirection.Input, dataRettifica.Hour, SqlDbType.TinyInt, 1)
                AddParameter(cmd, "@minuti", ParameterDirection.Input, dataRettifica.Minute, SqlDbType.TinyInt, 1)
                AddParameter(cmd, "@confezione", ParameterDirection.Input, isConf, SqlDbType.Bit, 1)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                par = AddParameter(cmd, "@isPresente", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                par2 = AddParameter(cmd, "@nuovaGiacenza", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)

                .ExecuteNonQuery()

                'PER CONTROL ESCLUDO
                If Not Boolean.Parse(par.Value.ToString) Then Throw New Exception(_DG(MSGPREFX & "0508") & ControlChars.NewLine & _DG(MSGPREFX & "0509"))

                ' Commit is reached only when @isPresente came back True. False throws the message
                ' built from keys 0508 and 0509, which rolls back and returns -1.
                transaction.Commit()
            End With

            'RITORNO LA NUOVA GIACENZA
            newGiac = Decimal.Parse(par2.Value.ToString)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            If transaction IsNot Nothing Then
                transaction.Rollback()
            End If
            Return -1
        Finally
            DestroyConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Converts the other way: turns a stock typed in the purchase unit into pieces or packages, on
    ''' a local connection. It returns 0 on failure or on a NULL output.
    ''' </summary>
    Private Function CalculateGiacenzaInPezziOrConfezioniByUdmAcquisto(ByVal codeProduct As String, ByVal valore As Decimal) As Decimal
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand

        CalculateGiacenzaInPezziOrConfezioniByUdmAcquisto = 0

        cmd = Nothing
        conn = Nothing


        Try

            If IsNothing(conn) Then
                conn = New SqlConnection
            End If

            'Setto la stringa di connessione e la apro
            conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            'Setup il command da eseguire
            cmd = conn.CreateCommand()
            cmd.CommandText = "SP_GETQUANTITAINGIACENZA_BYCODPRD_IN_PEZZI_OR_CONFEZIONI"
            cmd.CommandType = CommandType.StoredProcedure


            'setup parametri
            AddParameter(cmd, "@codeProduct", ParameterDirection.Input, codeProduct, SqlDbType.NChar, 16)
            AddParameter(cmd, "@giacenzaIniziale", ParameterDirection.Input, valore, SqlDbType.Float, 0)
            Dim rValue As SqlClient.SqlParameter = AddParameter(cmd, "@giacenzaFinale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            cmd.ExecuteNonQuery()


            CalculateGiacenzaInPezziOrConfezioniByUdmAcquisto = CDec(rValue.Value)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try

    End Function

#Region "WithEvents CONTROLLO TASTIERINO"
    ''' <summary>
    ''' Holds the keypad only while a dialog is open. Each edit creates it, shows it modally,
    ''' disposes it and clears it, and its events fill the two buffers below.
    ''' </summary>
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW
    ''' <summary>
    ''' Last value confirmed on the keypad. It is reset to 0 before each dialog opens.
    ''' </summary>
    Private _bufferTastierino As Decimal = 0
    ''' <summary>
    ''' Set by the keypad's cancel event. When it is True after the dialog closes, the edited field
    ''' keeps its previous value.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean = False

#Region "GESTIONE TASTIERINO NUMERICO"

    ''' <summary>
    ''' Only stores the confirmed value. The label handlers apply it after ShowDialog returns, and
    ''' the percentage and single flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try

            Me._bufferTastierino = valore
            'viene passato al calling form solamente al momento della chiusura del
            'form di inserimento dati

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            Me._bufferAnnulloTastierino = True

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Edits the product stock in whichever unit is displayed, then recomputes the other unit
    ''' through the database so both figures stay consistent. Composite articles are excluded, dated
    ''' mode is allowed, and nothing is saved until Confirm.
    ''' </summary>
    Private Sub _lblGiacenzaProdotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblGiacenzaProdotto.Click

        If Me._isComposto Then
            Exit Sub
        End If

        Try

            Dim descNewGiacProd As String = ""
            Dim valGiacProdEStatusTast As Decimal = 0.0
            Dim statusTastierino As Integer = 0

            ' With the box ticked, the typed value is in the purchase unit. Otherwise it is in
            ' packages for a package and pieces for an article.
            If Me._ckbUDMA.Checked Then
                descNewGiacProd = "Immettere la nuova giacenza in " & Me._UDMAProdotto
                valGiacProdEStatusTast = Me._giacenzaProdottoUDMA
                ' Keypad mode 5 is used for input in the purchase unit, and mode 2 for pieces or
                ' packages.
                statusTastierino = 5
            Else
                descNewGiacProd = "Immettere la nuova giacenza in " & IIf(Me._isConfezione = True, UDM_CONFEZIONI, UDM_PEZZI)
                valGiacProdEStatusTast = Me._giacenzaProdotto
                statusTastierino = 2
            End If

            'rinizializzazione controlli
            Me._bufferTastierino = 0.0
            Me._bufferAnnulloTastierino = False

            'AVVIO IL TASTIERINO
            Me._tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, descNewGiacProd, valGiacProdEStatusTast, True, True, False, statusTastierino, True)
            ' ShowDialog blocks until the keypad closes, and by then its events have set the
            ' buffers.
            Me._tastNum.ShowDialog()
            Me._tastNum.Dispose()
            Me._tastNum = Nothing
            If Not Me._bufferAnnulloTastierino Then
                '*************
                ' APPLICO I CALCOLI SULLE GIACENZE
                '*************

                If Me._ckbUDMA.Checked Then
                    ' Example: with the unit ticked, typing 3 stores 3 in the purchase-unit field
                    ' and asks the database how many pieces or packages 3 units make.
                    Me._giacenzaProdottoUDMA = Me._bufferTastierino
                    Me._giacenzaProdotto = Me.CalculateGiacenzaInPezziOrConfezioniByUdmAcquisto(Me._codiceProdotto, Me._giacenzaProdottoUDMA)
                Else
                    Me._giacenzaProdotto = Me._bufferTastierino
                    ' Unticked: the typed count becomes the editable stock and is converted into
                    ' the purchase unit by the conversion call.
                    Me._giacenzaProdottoUDMA = Me.GetGiacenzaProdottoInUdmModeAcquisto(Me._codiceProdotto, True, Me._giacenzaProdotto).Quantita
                End If

                'aggiorno la visualizzazione della giacenza dell'elemento
                Me.VisualizzaGiacenzaProdotto()

            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Edits the loose stock in purchase units; it is blocked for composite articles and in dated
    ''' mode. Only _giacenzaSfusoArticoloUDMA changes, so the pieces figure and the total on screen
    ''' stay as they were loaded.
    ''' </summary>
    Private Sub _lblSfusoInUDMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblSfusoInUDMA.Click

        If Me._isComposto Or Me._rettInData Then
            Exit Sub
        End If

        Try


            Dim descNewSfusoProd As String = ""
            Dim valGiacSfusoEStatusTast As Decimal = 0.0
            Dim statusTastierino As Integer = 0


            ' The loose stock always uses keypad mode 5 and starts from the loaded purchase-unit
            ' figure.
            descNewSfusoProd = "Immettere la nuova giacenza SFUSA in " & Me._UDMAProdotto
            valGiacSfusoEStatusTast = Me._giacenzaSfusoArticoloUDMA
            statusTastierino = 5

            'rinizializzazione controlli
            Me._bufferTastierino = 0.0
            Me._bufferAnnulloTastierino = False

            'AVVIO IL TASTIERINO
            Me._tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, descNewSfusoProd, valGiacSfusoEStatusTast, True, True, False, statusTastierino, True)
            Me._tastNum.ShowDialog()
            Me._tastNum.Dispose()
            Me._tastNum = Nothing
            If Not Me._bufferAnnulloTastierino Then
                '*************
                ' APPLICO I CALCOLI SULLE GIACENZE
                '*************


                Me._giacenzaSfusoArticoloUDMA = Me._bufferTastierino

                'aggiorno la visualizzazione della giacenza dell'elemento
                Me.VisualizzaGiacenzaProdotto()

            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Edits the purchase price in memory. It is blocked in dated mode, whose save sends no prices.
    ''' </summary>
    Private Sub _lblPrezzoAcquisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzoAcquisto.Click
        If Me._rettInData Then
            Exit Sub
        End If

        Try

            Dim descPrezzoAcq As String = "Immettere il nuovo prezzo di ACQUISTO..."
            Dim valPrezzoAcq As Decimal = Me._prezzoAcquisto
            Dim statusTastierino As Integer = 2

            'rinizializzazione controlli
            Me._bufferTastierino = 0.0
            Me._bufferAnnulloTastierino = False

            'AVVIO IL TASTIERINO
            Me._tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, descPrezzoAcq, valPrezzoAcq, False, True, False, statusTastierino, True)
            Me._tastNum.ShowDialog()
            Me._tastNum.Dispose()
            Me._tastNum = Nothing
            If Not Me._bufferAnnulloTastierino Then
                '*************
                ' APPLICO I CALCOLI SULLE GIACENZE
                '*************
                Me._prezzoAcquisto = Me._bufferTastierino

                'aggiorno la visualizzazione della giacenza dell'elemento
                Me._lblPrezzoAcquisto.Text = stdFRM(Me._prezzoAcquisto)
            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the sale price in memory under the same rules as the purchase price, blocked in dated
    ''' mode.
    ''' </summary>
    Private Sub _lblPrezzoVendita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzoVendita.Click

        If Me._rettInData Then
            Exit Sub
        End If

        Try

            Dim descPrezzoVend As String = "Immettere il nuovo prezzo di VENDITA..."
            Dim valPrezzoVend As Decimal = Me._prezzoVendita
            Dim statusTastierino As Integer = 2

            'rinizializzazione controlli
            Me._bufferTastierino = 0.0
            Me._bufferAnnulloTastierino = False

            'AVVIO IL TASTIERINO
            Me._tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, descPrezzoVend, valPrezzoVend, False, True, False, statusTastierino, True)
            Me._tastNum.ShowDialog()
            Me._tastNum.Dispose()
            Me._tastNum = Nothing
            If Not Me._bufferAnnulloTastierino Then
                '*************
                ' APPLICO I CALCOLI SULLE GIACENZE
                '*************
                Me._prezzoVendita = Me._bufferTastierino

                'aggiorno la visualizzazione della giacenza dell'elemento
                Me._lblPrezzoVendita.Text = stdFRM(Me._prezzoVendita)
            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the editable stock, rounded with stdRND, through the dated or the undated path. A
    ''' nonzero result means the helper has already shown the error, so the form stays open. On
    ''' success it reports, updates the caller and closes.
    ''' </summary>
    Private Sub _bnConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim newGiac As Decimal = stdRND(Me._giacenzaProdotto)
            Dim nuovaGiacenzaSfuso As Decimal = Me._giacenzaSfusoArticoloUDMA

            If Me._rettInData Then
                ' In dated mode, newGiac comes back replaced by the stock the procedure computed,
                ' and that value is what the caller receives.
                If Me.UpdateGiacenzaWithDate(Me._codiceProdotto, newGiac, Me._isConfezione, Me._dataRettifica) <> 0 Then
                    Exit Sub
                End If
            Else
                ' The undated path also saves the loose stock in purchase units and both prices,
                ' including any values edited on the keypad.
                If Me.SetGiacenzaWithoutDate(Me._codiceProdotto, newGiac, nuovaGiacenzaSfuso, Me._isConfezione, Me._prezzoAcquisto, Me._prezzoVendita) <> 0 Then
                    Exit Sub
                End If
            End If


            Call VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.MESSAGE_UPDATE_SUCCESSFULL_SITARTSINGOLOFORM, True)

            'aggiorno gli elementi di dettaglio della giacenza sulla schermata di situazione articoli
            Me.UpdateSituazioneArticoli(newGiac, Me._isConfezione, nuovaGiacenzaSfuso, Me._UDMAProdotto)

            Me.Close()


        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' For a package, only the package stock is pushed to the caller. For an article, it pushes the
    ''' stock, the loose stock as text (for example 2 and "PZ" give "2 PZ"), both prices and a grid
    ''' reselection. UpdateCurrentRow runs in both cases.
    ''' </summary>
    Private Sub UpdateSituazioneArticoli(ByVal newGiacenza As Decimal, ByVal isConf As Boolean, ByVal newGiacenzaSfuso As Decimal, ByVal udma As String)
        Try
            If isConf Then
                CType(Me._chiamante, A020_SituazioneArticoli).GiacenzaConfezioni = newGiacenza
            Else
                CType(Me._chiamante, A020_SituazioneArticoli).GiacenzaArticolo = newGiacenza
                CType(Me._chiamante, A020_SituazioneArticoli).GiacenzaSfusoArticolo = newGiacenzaSfuso & " " & udma
                CType(Me._chiamante, A020_SituazioneArticoli).PrezzoAcquisto = Me._prezzoAcquisto
                CType(Me._chiamante, A020_SituazioneArticoli).PrezzoVendita = Me._prezzoVendita
                CType(Me._chiamante, A020_SituazioneArticoli).SelectCurrentRowOnGrid()
            End If
            CType(Me._chiamante, A020_SituazioneArticoli).UpdateCurrentRow()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reorder-parameters dialog only when the version is not LITE, at least one of the
    ''' listed modules is enabled, and the user holds the permission. Without the permission,
    ''' nothing happens and no message is shown.
    ''' </summary>
    Private Sub _btnParametriRiordinoArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnParametriRiordinoArticolo.Click
        Dim frm As A036_ParametriOrdineArticolo

        If GUARDIAN._Versione = GUARDIAN.Versioni.LITE Then
            Call VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
        ElseIf Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA Then
            Call VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
        Else
            Try
                If Libreria_Impostazioni._VG_UTENTE_permessi.ARTICOLI_PARAMETRIRIORDINO Then
                    ' The structure carries the current code and name. The dialog is modal and is
                    ' disposed as soon as it closes.
                    Dim strutt As New Entita_StrutturaRiordinoArticolo(Me._codiceProdotto, Me._denominazioneProdotto, True)
                    frm = New A036_ParametriOrdineArticolo(Me, Nothing, 0, 0, strutt, True)
                    frm.ShowDialog()
                    frm.Dispose()
                    strutt = Nothing
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End If
    End Sub

    '*********************************************
    ' click sul pulsante anagrafica x la modifica dell articolo
    ' con il codice prodotto corrente
    '*********************************************
    Private Sub _btnAnagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnagrafica.Click
        Try

            'controllo se esiste il prodotto corrente
            If Me._lblCodiceArticolo.Text.Trim <> "" Then
                ' Uses the article code label, so for a package the event carries its article
                ' code. Handlers run before Close, because raising an event calls them
                ' synchronously.
                RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(Me._lblCodiceArticolo.Text.Trim)
                Me.Close()

            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
